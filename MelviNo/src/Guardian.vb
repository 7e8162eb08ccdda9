' This module holds program-wide state for a shape drawing editor in public module fields: the
' shape record list, page lists, background placement, page and theme colours, dialog bounds and
' many user settings. Shape records live in ObjectBase as strings whose first "|"-separated field
' is an identity. GenerateIdentity makes a fresh identity that no stored record uses, ObjectAdd
' appends a record within a size limit, and ObjectDelete removes records by identity or by the
' selected index in SelectedOf. ResetAsNew and ObjectNew return the state to an empty drawing,
' rebuilding the canvas through CreateWorld and reporting the change through UpdateChanges. Every
' method runs under On Error Resume Next, so a failing step is skipped and the later steps still
' run.
Imports System
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Object
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Math
Imports System.Windows.Forms
Imports System.Globalization
Imports Microsoft.Win32
Imports GrafS
Imports CalvaVex
Imports Cratic
Imports <xmlns:ns="Cratic.xsd">
Imports System.Windows.Forms.Form

Partial Module Guardian

    '------------------------------------------------------------------------
    '  Updates
    '------------------------------------------------------------------------
    Private Property UpdateWorking() As Boolean

    '------------------------------------------------------------------------
    '  Undo
    '------------------------------------------------------------------------
    Private UndoBase01 As UndoSystem
    Private UndoBase02 As UndoSystem
    Private UndoBase03 As UndoSystem
    Private UndoBase04 As UndoSystem
    Private UndoBase05 As UndoSystem
    Private UndoBase06 As UndoSystem

    '------------------------------------------------------------------------
    '  Master Settings
    '------------------------------------------------------------------------
    Public DocumentType As String = "XD4"
    Public ApplicationVersion As String = "3.1.10"
    Public ApplicationProvide As Integer = 0
    Public ApplicationTitle As String = "CalvaVex Creative Studio"
    Public StructureCurrent As String = "1.0.28"
    Public StructureVersion As String = ""
    Public StructureSize As String = "0 Bytes"
    Public LastInputfile As String = "None"
    Public AccountCount As Integer = 0
    Public AccountShow As Boolean = True
    ''' <summary>
    ''' ObjectAdd refuses to append once ObjectBase already holds more than this many records, so
    ''' with 4999 the list can grow to 5000 entries.
    ''' </summary>
    Public StructureItemsMax As Integer = 4999
    Public StructureItemsMaxOverride As Boolean = False

    '------------------------------------------------------------------------
    '  Template Code
    '------------------------------------------------------------------------
    Public TemplateCode As String = ""
    Public TemplateForDanish As Boolean = False
    ''' <summary>
    ''' The project's ThumbnailImage, PreviewImage and PreviewInside records (Base64 PNG, "" for
    ''' none). OpenLibrary keeps them, frmThumbnail makes the first two, SaveLibrary writes them.
    ''' </summary>
    Public ThumbnailImageOf As String = ""
    Public PreviewImageOf As String = ""
    Public PreviewInsideOf As String = ""

    '------------------------------------------------------------------------
    '  Created By
    '------------------------------------------------------------------------
    Public CreatedBy As String = ""

    '------------------------------------------------------------------------
    '  Image Base
    '------------------------------------------------------------------------
    Public ImageBase As New Collection

    '------------------------------------------------------------------------
    '  Shadow / Glow Base
    '------------------------------------------------------------------------
    Private ImageShadowBase As New Collection
    Private ImageGlowBase As New Collection

    '------------------------------------------------------------------------
    '  Objects
    '------------------------------------------------------------------------
    Public PointBase As New Collection
    ''' <summary>
    ''' Each record is a string whose first "|"-separated field is the shape's identity.
    ''' ObjectDelete also uses that identity as the key of the matching control on the drawing
    ''' surface.
    ''' </summary>
    Public ObjectBase As New ArrayList
    ''' <summary>
    ''' These five page lists are emptied together with ObjectBase when ResetAsNew starts a new
    ''' drawing.
    ''' </summary>
    Public Page01Base As New ArrayList
    Public Page02Base As New ArrayList
    Public Page03Base As New ArrayList
    Public Page04Base As New ArrayList
    Public Page05Base As New ArrayList
    Public CopyBase As New Collection
    ''' <summary>
    ''' Index into ObjectBase of the selected record, or -1 for none. ObjectDelete with an empty
    ''' argument removes the record at this index and sets this back to -1.
    ''' </summary>
    Public SelectedOf As Integer = -1
    ''' <summary>
    ''' Unsaved-changes flag. ResetAsNew forces it to False as its very last step.
    ''' </summary>
    Public ChangesOf As Boolean = False
    Public GridWidth As Integer = 9
    Public ZoomOf As Single = 0
    Public ActivateDrawSurround As Boolean = False

    '------------------------------------------------------------------------
    '   Renderer: BackColor
    '------------------------------------------------------------------------
    Public BackColorPage1 As New Pen(Color.FromArgb(255, 255, 255, 255))
    Public BackColorPage2 As New Pen(Color.FromArgb(255, 255, 255, 255))
    Public BackColorPage3 As New Pen(Color.FromArgb(255, 255, 255, 255))
    Public BackColorPage4 As New Pen(Color.FromArgb(255, 255, 255, 255))
    Public BackColorPage5 As New Pen(Color.FromArgb(255, 255, 255, 255))
    Public BackColorPage6 As New Pen(Color.FromArgb(255, 255, 255, 255))

    '------------------------------------------------------------------------
    '   Renderer: ForeColor
    '------------------------------------------------------------------------
    Public ImageFadeColor As New Pen(Color.FromArgb(255, 255, 255, 255))

    '------------------------------------------------------------------------
    '   WaterMark
    '------------------------------------------------------------------------
    Public WatermarkGenerelt As Boolean = False
    Public WatermarkProject As Boolean = False
    Public WatermarkText As String = "Type Your Watermark Text"
    ''' <summary>
    ''' An alpha of 100 out of 255 makes the watermark colour about 39 percent opaque.
    ''' </summary>
    Public WatermarkColor As Pen = New Pen(Color.FromArgb(100, 51, 51, 51))
    Public WatermarkCode As Integer = 1

    '------------------------------------------------------------------------
    '   Templates: Add to masterboard
    '------------------------------------------------------------------------
    Public AsFreeTemplates As Boolean = False

    '------------------------------------------------------------------------
    '  Image Format
    '------------------------------------------------------------------------
    Public ImageFormatOf As ImageFormat = ImageFormat.Png

    '------------------------------------------------------------------------
    '  Points Move
    '------------------------------------------------------------------------
    Public PointsMoveWorking As Boolean = False

    '------------------------------------------------------------------------
    '  Temp File
    '------------------------------------------------------------------------
    Public ApplicationTempFile As String = "None"
    Public ApplicationTempCheck As String = "None"

    '------------------------------------------------------------------------
    '  Color - Style
    '------------------------------------------------------------------------
    Private xColor As New cColor
    Private xStyle As New cStyle

    '------------------------------------------------------------------------
    '  BackGround Image
    '------------------------------------------------------------------------
    Public BackgroundBitmap As Bitmap
    Public DynamicBitmap As New Bitmap(100, 100)
    Public PathShape As New GraphicsPath(FillMode.Winding)
    Public PathBase As New GraphicsPath(FillMode.Winding)
    Private CalvaVexFusion As New Global.CalvaVex.Fusion
    ''' <summary>
    ''' Position and size of the background image. Zero values together with BackgroundAuto True are
    ''' the state that both ResetAsNew and ObjectNew restore before CreateWorld rebuilds the canvas.
    ''' </summary>
    Public BackgroundX As Integer = 0
    Public BackgroundY As Integer = 0
    Public BackgroundW As Integer = 0
    Public BackgroundH As Integer = 0
    Public BackgroundAuto As Boolean = True
    Public WorldBitmap As New Bitmap(100, 100)

    '------------------------------------------------------------------------
    '  Company Logo
    '------------------------------------------------------------------------
    Public LogoInfoA As String = "CalvaVex Creative Studio"
    Public LogoInfoB As String = "www.beldanix.com"
    Public LogoInfoC As String = "Design Studio"
    Public LogoInfoD As String = "Copyright © Nordic beldanix Software. All Rights Reserved."
    Public LogoImage As String = "1"
    Public LogoTextName As String = "Segoe Print"
    Public LogoTextSize As Single = 12
    Public LogoTextStyle As FontStyle = FontStyle.Regular
    Public LogoTextColor As Pen = New Pen(Color.FromArgb(255, 11, 11, 11))

    '------------------------------------------------------------------------
    '  Implante
    '------------------------------------------------------------------------
    Public ImplanteCode As Integer = 0

    '------------------------------------------------------------------------
    '  Crop
    '------------------------------------------------------------------------
    Public CropStartX As Integer = 0
    Public CropStartY As Integer = 0
    Public CropEndX As Integer = 0
    Public CropEndY As Integer = 0
    Public RectangleOf As New Rectangle(0, 0, 0, 0)

    '------------------------------------------------------------------------
    '  Texture
    '------------------------------------------------------------------------
    Public TextureBase As New Collection
    Public TextureCodeIndex As Integer = 0
    Public TextureBackColor As Pen = New Pen(Color.FromArgb(255, 0, 0, 0))
    Public TextureObjectColor As Pen = New Pen(Color.FromArgb(255, 255, 255, 255))
    Public TextureDistance As Integer = 20
    Public TextureSizeOf As Integer = 20
    Public TextureRandomOf As Integer = 0

    '------------------------------------------------------------------------
    '  Shape Add Image
    '------------------------------------------------------------------------
    Public KeepShapeAspectRatio As Boolean = False
    Public ResizeImageToShapeSize As Boolean = False

    '------------------------------------------------------------------------
    '  Calendar
    '------------------------------------------------------------------------
    Public CalendarMonthMumber As Integer = 0
    Public CalendarBoardStyle As String = ""
    Public CalendarTextYear As String = "2012"
    Public CalendarImagePath As String = ""
    Public CalendarTextName As String = "Miamaya Script"
    Public CalendarTextSize As Single = 10
    Public CalendarTextStyle As Drawing.FontStyle = FontStyle.Regular
    ''' <summary>
    ''' This font is built once from the same name, size and style as the three fields above, so
    ''' changing those fields later does not rebuild it.
    ''' </summary>
    Public CalendarFontStyle As New Drawing.Font("Miamaya Script", 10, FontStyle.Regular, GraphicsUnit.Point)
    Public CalendarBackColor As Pen = New Pen(Color.FromArgb(255, 255, 255, 255))
    Public CalendarYearColor As Pen = New Pen(Color.FromArgb(255, 58, 58, 58))
    Public CalendarDayColor As Pen = New Pen(Color.FromArgb(255, 234, 111, 19))
    Public CalendarDateColor As Pen = New Pen(Color.FromArgb(255, 58, 58, 58))
    Public CalendarBlockColor As Pen = New Pen(Color.FromArgb(255, 238, 238, 238))
    Public CalendarShowWeek As Boolean = False
    Public CalendarShowToday As Boolean = False
    Public CalendarShowYear As Boolean = True
    Public CalendarShowMonth As Boolean = True
    Public CalendarTransparent As Boolean = False
    Public CalendarSquadBloks As Boolean = False
    Public CalendarRoundBloks As Boolean = False
    Public CalendarWorking As Boolean = False

    '------------------------------------------------------------------------
    '  Open
    '------------------------------------------------------------------------
    Private MultiplyOpenWorking As Boolean = False
    Public CompareFile As String = ""

    '------------------------------------------------------------------------
    '  Printing
    '------------------------------------------------------------------------
    Public DontPrintZeroValues As Boolean = False

    '------------------------------------------------------------------------
    '  Wizard
    '------------------------------------------------------------------------
    Public WizardShow As Boolean = True

    '------------------------------------------------------------------------
    '  Update Denied
    '------------------------------------------------------------------------
    Public UpdateDeniedFunction As String = ""

    '------------------------------------------------------------------------
    '  ClipArt
    '------------------------------------------------------------------------
    Public ClipartImageColor As Pen = New Pen(Color.FromArgb(255, 0, 0, 0))
    Public ClipartCategoryIndex As Integer = 8
    Public ClipartCategorySizeIndex As Integer = 10
    Public ClipartCategorySizeWidth As Integer = 500
    Public ClipartCategorySizeHeight As Integer = 500

    '------------------------------------------------------------------------
    '  Scan
    '------------------------------------------------------------------------
    Public ScanOutputDirectory As String = "None"
    Public ScanOutputCount As Integer = 1000

    '------------------------------------------------------------------------
    '  Text
    '------------------------------------------------------------------------
    Public DesignTextFileName As String = ""

    '------------------------------------------------------------------------
    '  Color and Shape Height
    '------------------------------------------------------------------------
    Public ColorDialogHeight As Integer = 0
    Public ShapeDialogHeight As Integer = 0

    '------------------------------------------------------------------------
    '  Image
    '------------------------------------------------------------------------
    Public ImageDialogBouns As New Rectangle(0, 0, 0, 0)

    '------------------------------------------------------------------------
    '  ColourDialog
    '------------------------------------------------------------------------
    Public ColourDialogBouns As New Rectangle(0, 0, 0, 0)

    '------------------------------------------------------------------------
    '  ColorDialog
    '------------------------------------------------------------------------
    Public ColorDialogBouns As New Rectangle(0, 0, 0, 0)

    '------------------------------------------------------------------------
    '  ShapeDialog
    '------------------------------------------------------------------------
    Public ShapeDialogBouns As New Rectangle(0, 0, 0, 0)

    '------------------------------------------------------------------------
    '  Print Calibration
    '------------------------------------------------------------------------
    Public PrintCalibrationX As Integer = 0
    Public PrintCalibrationY As Integer = 0

    '------------------------------------------------------------------------
    '  Settings: General
    '------------------------------------------------------------------------
    Public AutoCheckForUpdates As Boolean = True
    Public ShowHelpInterface As Boolean = True
    Public OpenInSameWindow As Boolean = True
    Public AutoSaveProject As Boolean = False
    Public ShowGridInsideEdge As Boolean = False
    Public DoNotAskDelete As Boolean = False
    Public ShowShapeCorners As Boolean = False
    Public ShowShapeCornersVal As Integer = 10
    Public ShowShapeIndex As Boolean = False
    Public ShowShapeStartpoint As Boolean = False

    '------------------------------------------------------------------------
    '  Settings: Output
    '------------------------------------------------------------------------
    Public PXSaveImageW As Integer = 0
    Public PXSaveImageH As Integer = 0
    Public DPISaveImageW As Integer = 96
    Public DPISaveImageH As Integer = 96
    Public SaveAsTransparent As Boolean = False

    '------------------------------------------------------------------------
    '  DPI & Ruler
    '------------------------------------------------------------------------
    Public DPIRulerCalibrationX As Integer = 0
    Public DPIRulerCalibrationY As Integer = 0
    Public ToolTipIndex As Integer = 1

    '------------------------------------------------------------------------
    '  Recent
    '------------------------------------------------------------------------
    Private RecentBase As New Collection

    '------------------------------------------------------------------------
    '  Templates
    '------------------------------------------------------------------------
    Public CheckBase As New Collection
    Public CheckString As String = ""
    Public TemplatesShowMediaImage As Boolean = False
    Public TemplatesShowFilename As Boolean = True
    Public TemplatesShowInGroups As Boolean = True
    Public TemplatesEngine As New Collection
    Public TemplatesLayout As New Collection
    Public TemplatesBase As New Collection
    Public TemplatesImages As New Collection
    Public TemplatesMenu As Integer = 7
    Private TemplatesIconSize As Integer = 96
    Private TemplatesCodeDanish As Boolean = False
    Public DirectoryGroup As New Collection
    Private TemplatesEmptyIndex As Integer = 0
    Private TemplatesEmptyCheck As String = ""
    Public TemplatesEmptyName As String = "Empty Project"
    Public TemplatesGroup As New Collection

    '------------------------------------------------------------------------
    '  Edge
    '------------------------------------------------------------------------
    Public EdgeName As String = "Blank"
    Public EdgeColumnX1 As Integer = 20
    Public EdgeColumnY1 As Integer = 20
    Public EdgeColumnW1 As Integer = 1070
    Public EdgeColumnH1 As Integer = 720
    Public EdgeColumnX2 As Integer = 530
    Public EdgeColumnX3 As Integer = 580

    '------------------------------------------------------------------------
    '  Just to fill some spaces when the text is wide enough
    '------------------------------------------------------------------------
    Public TipTextSpace As String = "            "

    '------------------------------------------------------------------------
    '  Command Line
    '------------------------------------------------------------------------
    Public CommandFileName As String = ""
    Public CommandFilePare As String = ""

    '------------------------------------------------------------------------
    '  Community
    '------------------------------------------------------------------------
    Public CommunityAction As String = ""
    Public CommunityCode As String = "COMMUNITY_CODE_PLACEHOLDER"
    Public CommunityName As String = ""
    Public CommunityFuture As Integer = 0

    '------------------------------------------------------------------------
    '  ColorCity Registery System
    '------------------------------------------------------------------------
    Private ThemeIndexOf As Integer = 1

    '------------------------------------------------------------------------
    '  Theme: Legacy
    '------------------------------------------------------------------------
    Public ToolStripProfessionalOf As New ColorCity

    ''' <summary>
    ''' Theme colours given as plain red, green and blue values, so each is fully opaque.
    ''' </summary>
    Public ColorCityStatusBackColorOf As Color = Color.FromArgb(202, 81, 0)
    Public ColorCityOtherBackColorOf As Color = Color.FromArgb(245, 245, 245)
    Public ColorCityOtherFontColorOf As Color = Color.FromArgb(36, 36, 36)
    Public ColorCityBackColorOf As Color = Color.FromArgb(255, 255, 255)
    Public ColorCityBorderColorOf As Color = Color.FromArgb(237, 237, 237)
    Public ColorCityItemSelectedColorOf As Color = Color.FromArgb(153, 201, 239)
    Public ColorCityItemBorderColorOf As Color = Color.FromArgb(153, 201, 239)
    Public ColorCityFontColorOf As Color = Color.FromArgb(25, 25, 25)
    Public ColorCitySeparatorColorOf As Color = Color.FromArgb(237, 237, 237)
    Public ColorCityHeaderTextColorOf As Color = Color.FromArgb(25, 25, 25)
    Public ColorCityHeaderColorOf As Color = Color.FromArgb(255, 255, 255)
    Public ColorCityFooterColorOf As Color = Color.FromArgb(255, 255, 255)
    Public ColorCityFormColorOf As Color = Color.FromArgb(255, 255, 255)
    Public ColorCityFormFontColorOf As Color = Color.FromArgb(41, 41, 41)
    Public ColorCityFormFrameColorOf As Color = Color.FromArgb(255, 255, 255)
    Public ColorCityLabelTextColorOf As Color = Color.FromArgb(64, 69, 77)
    Public ColorCityTextBoxBackColorOf As Color = Color.FromArgb(255, 255, 255)
    Public ColorCityTextBoxFontColorOf As Color = Color.FromArgb(25, 25, 25)
    Public ColorCityButtonBackColorOf As Color = Color.FromArgb(225, 225, 225)
    Public ColorCityButtonFontColorOf As Color = Color.FromArgb(25, 25, 25)
    Public ColorCityButtonHighColorOf As Color = Color.FromArgb(100, 143, 180)
    Public ColorCityHighOfAnyColorOf As Color = Color.FromArgb(241, 241, 241)
    Public ColorCityItemFrameColorOf As Color = Color.FromArgb(255, 255, 255)
    Public ColorCityListViewHeadBackColorOf As Color = Color.FromArgb(253, 253, 253)
    Public ColorCityListViewHeadFontColorOf As Color = Color.FromArgb(24, 24, 24)
    Public ColorCityListViewBackColorOf As Color = Color.FromArgb(249, 249, 249)
    Public ColorCityListViewFontColorOf As Color = Color.FromArgb(24, 24, 24)
    Public ColorCityListViewSelectedBackColorOf As Color = Color.FromArgb(254, 196, 94)
    Public ColorCityListViewSelectedFontColorOf As Color = Color.FromArgb(24, 24, 24)

    '------------------------------------------------------------------------
    '  Adding items to the ObjectBase
    '------------------------------------------------------------------------
    Public Sub ObjectAdd(ByVal StringOf As String, ByVal AnswerOf As Boolean)

        ' Appends one shape record to ObjectBase unless the list is full, and drops the literal
        ' "Error" without any change. When the list holds more than StructureItemsMax records,
        ' nothing is added: a True AnswerOf shows the limit message, and a False one simply
        ' returns. For example, with the limit 4999 a call at count 4999 still adds and reaches
        ' 5000, while a call at count 5000 is refused. A successful add calls UpdateChanges so
        ' that the modified list is reported.
        Dim CollectionMax As Boolean = True

        ' Any runtime error moves on to the next statement, so a failed add or refresh is not
        ' passed to the caller.
        On Error Resume Next

        Select Case StringOf

            Case "Error"
            Case Else

                Dim CountOf As Integer = ObjectBase.Count

                Select Case CountOf

                    Case Is > StructureItemsMax

                        ' CollectionMax is a fixed True, so this branch matches only when AnswerOf
                        ' is True.
                        Select Case AnswerOf
                            Case CollectionMax

                                MsgBox(mLang.I10250A, 64, ApplicationTitle)

                            Case Else

                                Exit Sub

                        End Select

                    Case Else

                        ObjectBase.Add(StringOf)
                        UpdateChanges(Require.ObjectModify)

                End Select

        End Select

    End Sub

    '------------------------------------------------------------------------
    '  New Drawing
    '------------------------------------------------------------------------
    Public Sub ResetAsNew()

        ' Returns the program to an empty, untitled drawing. It resets the background and page
        ' colours, style panels, palette, page selectors, all object and page lists, the canvas
        ' and the file names, then saves the settings and the recent list. Because errors are
        ' resumed, a step that raises an error does not stop the remaining ones.
        On Error Resume Next

        '------------------------------------------------------------------------
        '  ResetCore
        '------------------------------------------------------------------------
        ImplanteCode = 0
        BackgroundAuto = True
        BackgroundBitmap = Nothing
        BackgroundX = 0
        BackgroundY = 0
        BackgroundW = 0
        BackgroundH = 0

        ' New Pen objects replace the page background pens instead of recolouring the existing
        ' ones.
        BackColorPage1 = New Pen(Color.FromArgb(255, 255, 255, 255))
        BackColorPage2 = New Pen(Color.FromArgb(255, 255, 255, 255))
        BackColorPage3 = New Pen(Color.FromArgb(255, 255, 255, 255))
        BackColorPage4 = New Pen(Color.FromArgb(255, 255, 255, 255))
        BackColorPage5 = New Pen(Color.FromArgb(255, 255, 255, 255))
        BackColorPage6 = New Pen(Color.FromArgb(255, 255, 255, 255))

        '------------------------------------------------------------------------
        '  Mouse Coordinates
        '------------------------------------------------------------------------
        frmMain.DrawingMouseString = "0"

        '------------------------------------------------------------------------
        '  Set Default Values
        '------------------------------------------------------------------------
        frmMain.UShape1.ComposingSetup(1)
        ' Both style panels load the same style with the same arguments, so they start from
        ' identical defaults with their view option unchecked.
        frmMain.UStyle1.LoadStyle("02AST.efcs", 2, False)
        frmMain.UStyle1.StyleViewToolStripMenuItem.Checked = False
        frmMain.UStyle2.LoadStyle("02AST.efcs", 2, False)
        frmMain.UStyle2.StyleViewToolStripMenuItem.Checked = False
        frmMain.UView1.UpdateView()

        '------------------------------------------------------------------------
        '  Default Palette Color
        '------------------------------------------------------------------------
        frmMain.PaletteFile = Application.StartupPath & "\Palette\Default.txt"
        frmMain.PaletteOpen(frmMain.PaletteFile)

        '------------------------------------------------------------------------
        '  ObjectMovePages
        '------------------------------------------------------------------------
        frmMain.pDRAW.Controls.Clear()
        frmMain.LBPGA.Visible = False
        frmMain.LBPGB.Visible = False
        frmMain.LBPGC.Visible = False
        frmMain.LBPGD.Visible = False
        frmMain.LBPGE.Visible = False
        frmMain.LBPGF.Visible = False
        frmMain.PagesShowOf = 1
        frmMain.PageIndex = 0

        '------------------------------------------------------------------------
        '  ObjectMemory
        '------------------------------------------------------------------------
        frmMain.PageMemory(0, False)
        ObjectBase.Clear()
        Page01Base.Clear()
        Page02Base.Clear()
        Page03Base.Clear()
        Page04Base.Clear()
        Page05Base.Clear()

        '------------------------------------------------------------------------
        '  Reset Values
        '------------------------------------------------------------------------
        CreateWorld(frmMain.pDRAW, True)
        SaveSettings()
        RecentSave()

        ' All three file-name fields get the same default name. The three stored image records are
        ' cleared, so the new project carries no thumbnail or previews.
        CommandFileName = "Untitled.xd4"
        CompareFile = "Untitled.xd4"
        CommandFilePare = "Untitled.xd4"
        ThumbnailImageOf = "" : PreviewImageOf = "" : PreviewInsideOf = ""

        frmMain.OU10.Invalidate()
        ' UpdateChanges runs before ChangesOf is cleared, so the flag ends up False whatever that
        ' refresh does, and the fresh project is not marked as modified.
        UpdateChanges(Require.ObjectModify)
        ChangesOf = False

    End Sub

    '------------------------------------------------------------------------
    '  Reset ObjectBase
    '------------------------------------------------------------------------
    Public Sub ObjectNew()

        On Error Resume Next

        ' A lighter reset than ResetAsNew that restores the background settings, rebuilds the
        ' canvas and empties ObjectBase. This method itself leaves the page lists, page colours,
        ' file names and ChangesOf alone. Here the canvas is rebuilt before ObjectBase is cleared,
        ' the reverse of the order in ResetAsNew.
        BackgroundAuto = True
        BackgroundBitmap = Nothing
        BackgroundX = 0
        BackgroundY = 0
        BackgroundW = 0
        BackgroundH = 0
        CreateWorld(frmMain.pDRAW, True)
        ObjectBase.Clear()
        UpdateChanges(Require.ObjectModify)

    End Sub

    '------------------------------------------------------------------------
    '  Deleting items from the ObjectBase
    '------------------------------------------------------------------------
    Public Sub ObjectDelete(ByVal StringOf As String)

        ' Removes shape records in one of two ways. An empty argument deletes the record at
        ' SelectedOf without an undo point or control removal, and does nothing when SelectedOf is
        ' -1. Otherwise the argument is a comma-separated list of identities: an undo point is
        ' taken first, then every record whose first field equals a listed identity is dropped and
        ' its control is removed from pDRAW. Both paths clear the selection and call
        ' UpdateChanges.
        On Error Resume Next

        Select Case StringOf

            Case ""

                Select Case SelectedOf
                    Case -1
                        Exit Sub
                End Select

                ' If SelectedOf lies beyond the end of the list, RemoveAt raises an error that is
                ' resumed past, and the selection is still reset below.
                ObjectBase.RemoveAt(SelectedOf)
                SelectedOf = -1
                UpdateChanges(Require.ObjectModify)

            Case Else

                ' UndoPoint is called while ObjectBase and the canvas controls are still
                ' unchanged.
                UndoPoint()
                ' Kept records are gathered in a separate list because an ArrayList cannot be
                ' changed while For Each is running over it. ObjectBase is then cleared and
                ' refilled in the original order.
                Dim TrashBase As New ArrayList
                TrashBase.Clear()

                For Each ShapeCount As String In ObjectBase
                    Dim ObjectName() As String = Split(ShapeCount, "|")

                    ' The argument is split again for every record. For example, "#A1,#B2" against
                    ' the records "#A1|…", "#C3|…" and "#B2|…" keeps only "#C3|…" and removes the
                    ' controls keyed "#A1" and "#B2". An identity listed twice does no harm.
                    Dim ObjectString() As String = Split(StringOf, ",")
                    Dim KeepThis As Boolean = True
                    Dim T As Long = 0

                    For T = 0 To UBound(ObjectString)

                        Select Case ObjectName(0)
                            Case ObjectString(T)
                                KeepThis = False
                                ' The record is marked for dropping before the control is removed,
                                ' so a record with no matching control on the canvas is still
                                ' deleted.
                                frmMain.pDRAW.Controls.RemoveByKey(ObjectName(0))
                        End Select


                    Next
                    If KeepThis = True Then
                        TrashBase.Add(ShapeCount.ToString)
                    End If
                Next
                ObjectBase.Clear()
                For Each SearchString As String In TrashBase
                    ObjectBase.Add(SearchString.ToString)
                Next
                Dim CountOf As Integer = ObjectBase.Count
                SelectedOf = -1
                UpdateChanges(Require.ObjectModify)

        End Select

    End Sub

    '------------------------------------------------------------------------
    '  Generate Identity
    '------------------------------------------------------------------------
    Public Function GenerateIdentity()

        ' Builds a new shape identity from the current local time. Day, month, year, hour, minute,
        ' second and millisecond are joined as zero-padded digits, turned into hexadecimal and
        ' prefixed with "#". With a four-digit year the digit string has 17 characters; for
        ' example, day 5 becomes "05" and millisecond 7 becomes "007". Two calls within the same
        ' millisecond give the same text, which is why the stored records are checked below.
        Dim ObjectString() As String

        On Error Resume Next

        Dim CodeIndex As Integer = 0

        Dim NowOf As DateTime = System.DateTime.Now
        Dim CodeDay As String = NowOf.Day

        Select Case Len(CodeDay)
            Case 1
                CodeDay = "0" & CodeDay
        End Select

        Dim CodeMonth As String = NowOf.Month

        Select Case Len(CodeMonth)
            Case 1
                CodeMonth = "0" & CodeMonth
        End Select

        Dim CodeYear As String = NowOf.Year

        Select Case Len(CodeYear)
            Case 1
                CodeYear = "0" & CodeYear
        End Select

        Dim CodeHour As String = NowOf.Hour

        Select Case Len(CodeHour)
            Case 1
                CodeHour = "0" & CodeHour
        End Select

        Dim CodeMinute As String = NowOf.Minute

        Select Case Len(CodeMinute)
            Case 1
                CodeMinute = "0" & CodeMinute
        End Select

        Dim CodeSecond As String = NowOf.Second

        Select Case Len(CodeSecond)
            Case 1
                CodeSecond = "0" & CodeSecond
        End Select

        Dim CodeMilliSecond As String = NowOf.Millisecond

        ' Milliseconds run from 0 to 999 and need up to two leading zeros to fill three digits.
        Select Case Len(CodeMilliSecond)
            Case 1
                CodeMilliSecond = "00" & CodeMilliSecond
            Case 2
                CodeMilliSecond = "0" & CodeMilliSecond
        End Select

        ' Because every part has a fixed width, two different moments with four-digit years always
        ' give different strings. The order puts the day first, so the values do not grow steadily
        ' over time.
        Dim CodeString As String = CodeDay & CodeMonth & CodeYear & CodeHour & CodeMinute & CodeSecond & CodeMilliSecond
        ' Hex works on the number the digit string stands for, so the day's leading zero does not
        ' appear in the result.
        Dim CodeHex As String = "#" & Hex(CodeString)

        ' An empty ObjectBase cannot clash, so the first identity is returned without a check.
        Select Case ObjectBase.Count
            Case 0
            Case Else
                ' A 17-digit value fits easily in a Long, whose maximum has 19 digits.
                Dim CodeValue As Long = CLng(CodeString)
                Dim CodeClash As Boolean = True
                Do While CodeClash
                    CodeClash = False
                    ' The count restarts on every pass, so each offset is the clashing record's
                    ' position in the current pass, counted from 1.
                    CodeIndex = 0
                    For Each ObjectString1 As String In ObjectBase
                        ObjectString = Split(ObjectString1, "|")
                        CodeIndex = CodeIndex + 1
                        Select Case ObjectString(0)
                            Case CodeHex
                                ' On a clash the current number is offset by the position of the
                                ' clashing entry, e.g. a first clash at the third entry uses the
                                ' 17-digit value plus 3. Scanning continues, and the whole list is
                                ' scanned again until no entry matches the value.
                                CodeValue = CodeValue + CodeIndex
                                CodeHex = "#" & Hex(CodeValue)
                                CodeClash = True
                        End Select
                    Next
                Loop
        End Select

        ' The result is "#" followed by uppercase hexadecimal digits. This is the form
        ' ObjectDelete compares against the first field of each record.
        Return CodeHex

    End Function

End Module
