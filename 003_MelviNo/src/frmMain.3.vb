Imports System.Drawing.Imaging
Imports System.IO
Imports MetroFramework
Imports MetroFramework.Forms
Imports System.Drawing.Drawing2D
Partial Public Class frmMain
    Inherits MetroForm

    ''' <summary>
    ''' Back colours and tinted icons are set once per call. A new MenuIconColorOf or panel colour
    ''' takes effect only when this is called again.
    ''' </summary>
    Public Sub ResourcesSetup()
        ' Every failing statement below is skipped and the next one runs. A missing resource or a
        ' failed colour adjustment leaves only that control with its previous image or colour,
        ' raises no error, and setup never stops partway.
        On Error Resume Next
        '-----------------------
        '-----DETAILS PANEL-----
        '-----------------------
        'TOOL STRIP BACKCOLOR
        PIAC1.BackColor = PM3A.BackColor
        ' Color is a value type, so each strip gets a copy of PM3A's colour at this moment. Later
        ' changes to PM3A do not carry over.
        PIAC3.BackColor = PM3A.BackColor
        PIAC2.BackColor = PM3A.BackColor
        PIAC4.BackColor = PM3A.BackColor
        PIAC5.BackColor = PM3A.BackColor
        'ICONS
        PIAC1.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap(), MenuIconColorOf, True), Image)
        ' Every tinted icon goes through the same call with MenuIconColorOf and True. A control
        ' added here should use the same call shape to match the rest.
        PIAC2.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI16R.ToBitmap(), MenuIconColorOf, True), Image)
        PIAC3.Image = CType(Guardian.ImageAdjustColor(My.Resources.IM07B.ToBitmap(), MenuIconColorOf, True), Image)
        PIAC4.Image = CType(Guardian.ImageAdjustColor(My.Resources.IM06B.ToBitmap(), MenuIconColorOf, True), Image)
        PIAC5.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001Q.ToBitmap(), MenuIconColorOf, True), Image)
        'TOOL STRIP BACKCOLOR
        PIAD1.BackColor = PM4A.BackColor
        ' Same copy rule as the strip above, taken from PM4A.
        PIAD2.BackColor = PM4A.BackColor
        PIAD3.BackColor = PM4A.BackColor
        PIAD4.BackColor = PM4A.BackColor
        'ICONS
        PIAD1.Image = CType(Guardian.ImageAdjustColor(My.Resources.LO02X.ToBitmap(), MenuIconColorOf, True), Image)
        PIAD2.Image = CType(Guardian.ImageAdjustColor(My.Resources.IM05B.ToBitmap(), MenuIconColorOf, True), Image)
        PIAD3.Image = CType(Guardian.ImageAdjustColor(My.Resources.IM03B.ToBitmap(), MenuIconColorOf, True), Image)
        PIAD4.Image = CType(Guardian.ImageAdjustColor(My.Resources.IM08B.ToBitmap(), MenuIconColorOf, True), Image)
        '-------------------------------------------------
        '-----GRID SETTINGS TOOL STRIP BACKCOLOR---------
        '-------------------------------------------------
        PIAG1.BackColor = PM2A.BackColor
        'ICONS
        PIAG1.Image = CType(Guardian.ImageAdjustColor(My.Resources.IM08B.ToBitmap(), MenuIconColorOf, True), Image)
        '-------------------------------------------------
        '-----PAGE SETTINGS TOOL STRIP BACKCOLOR---------
        '-------------------------------------------------
        PIAA1.BackColor = PM1A.BackColor
        PIAA3.BackColor = PM1A.BackColor
        PIAA2.BackColor = PM1A.BackColor
        PIAA4.BackColor = PM1A.BackColor
        PIAC5.BackColor = PM1A.BackColor
        '-------------------------------------------------
        '-----COLOR SELECTION TOOL STRIP BACKCOLOR------
        '-------------------------------------------------
        PIAE1.BackColor = PM5A.BackColor
        ' PIAE1 is the only icon on this strip, and its back colour comes from PM5A.
        PIAE1.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True), Image)
        '-------------------------------------------------
        '-----FRAME TOOL STRIP BACKCOLOR------
        '-------------------------------------------------
        PIAM1.BackColor = PM6A.BackColor
        ' Frame strip colours come from PM6A. PIAM2 reuses the XI16R icon that PIAC2 also shows.
        PIAM2.BackColor = PM6A.BackColor
        PIAM1.Image = CType(Guardian.ImageAdjustColor(My.Resources.XS004Z.ToBitmap(), MenuIconColorOf, True), Image)
        PIAM2.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI16R.ToBitmap(), MenuIconColorOf, True), Image)
        'ACCENT ICONS FOR PREVIEW
        PictureBox18.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI03R.ToBitmap(), MenuIconColorOf, True), Image)
        ' Preview accent icons take the same tint as the menus, not a separate accent colour.
        PictureBox19.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI13R.ToBitmap(), MenuIconColorOf, True), Image)
        PictureBox20.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI12R.ToBitmap(), MenuIconColorOf, True), Image)
        'ACCENT ICONS FOR PAGES
        PictureBox23.Image = CType(Guardian.ImageAdjustColor(My.Resources.TO01A.ToBitmap(), MenuIconColorOf, True), Image)
        PictureBox22.Image = CType(Guardian.ImageAdjustColor(My.Resources.TO02A.ToBitmap(), MenuIconColorOf, True), Image)
        PictureBox21.Image = CType(Guardian.ImageAdjustColor(My.Resources.TO03A.ToBitmap(), MenuIconColorOf, True), Image)
        'ACCENT ICONS FOR COLOR SELECTION
        PCM1.Image = CType(Guardian.ImageAdjustColor(My.Resources.XGR0A.ToBitmap(), MenuIconColorOf, True), Image)
        'BUTTONS MAIN REST
        PTI01.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True), Image)
        ' PTI01 to PTI04 use the same resources as the Palette Open, Save, Copy and Paste menu
        ' items, so the buttons and menu entries look alike.
        PTI02.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap(), MenuIconColorOf, True), Image)
        PTI03.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True), Image)
        PTI04.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True), Image)
        PTI05.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001P.ToBitmap(), MenuIconColorOf, True), Image)
        PTI06.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001R.ToBitmap(), MenuIconColorOf, True), Image)
        PTI07.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001S.ToBitmap(), MenuIconColorOf, True), Image)
        PTI08.Image = CType(Guardian.ImageAdjustColor(My.Resources.XA002F.ToBitmap(), MenuIconColorOf, True), Image)
        PTI09.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True), Image)
        PTI10.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI01R.ToBitmap(), MenuIconColorOf, True), Image)
        'MENU ITEMS
        PaletteOpenToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True), Image)
        ' Copy entries throughout use XB001N and paste entries use XB001M. Keep that pairing when
        ' adding new copy or paste items.
        PaletteSaveToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap(), MenuIconColorOf, True), Image)
        PaletteCopyToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True), Image)
        PalettePasteToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True), Image)
        PaletteSelectToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True), Image)
        ColorFromPointToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XZ001E.ToBitmap(), MenuIconColorOf, True), Image)
        EditShapeTextToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB003N.ToBitmap(), MenuIconColorOf, True), Image)
        AddLabelColumnsToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.CO01T.ToBitmap(), MenuIconColorOf, True), Image)
        InsertCheckboxToolStripMenuItem1.Image = CType(Guardian.ImageAdjustColor(My.Resources.XA001F.ToBitmap(), MenuIconColorOf, True), Image)
        FileToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB003J.ToBitmap(), MenuIconColorOf, True), Image)
        OpenStudioViewerToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI08R.ToBitmap(), MenuIconColorOf, True), Image)
        NewEmptyProjectToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB002J.ToBitmap(), MenuIconColorOf, True), Image)
        OpenToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True), Image)
        SaveToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap(), MenuIconColorOf, True), Image)
        PrintSettingsToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001E.ToBitmap(), MenuIconColorOf, True), Image)
        MoreOptionsToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001E.ToBitmap(), MenuIconColorOf, True), Image)
        ClearBoardToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001H.ToBitmap(), MenuIconColorOf, True), Image)
        PageCopyContentToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True), Image)
        PagePasteContentToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True), Image)
        CopyColorToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True), Image)
        PasteColorToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True), Image)
        DetectSameColorToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI08R.ToBitmap(), MenuIconColorOf, True), Image)

        ' PTC01 and PTC02 follow the same copy and paste pairing as the menu items.
        PTC01.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True), Image)
        PTC02.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True), Image)
        PTC03.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI05E.ToBitmap(), MenuIconColorOf, True), Image)
        PTC04.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI07E.ToBitmap(), MenuIconColorOf, True), Image)
        PTC05.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB002M.ToBitmap(), MenuIconColorOf, True), Image)
        ' Each toolbar button and its matching menu item take the same resource: PTC05 with
        ' CloneColors, PTC06 with CloneSettings, PTC07 with ColorSelection, and PTC08 with
        ' ColorFromPoint1.
        CloneColorsToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB002M.ToBitmap(), MenuIconColorOf, True), Image)
        PTC06.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001E.ToBitmap(), MenuIconColorOf, True), Image)
        CloneSettingsToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001E.ToBitmap(), MenuIconColorOf, True), Image)
        PTC07.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True), Image)
        ColorSelectionToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True), Image)
        PTC08.Image = CType(Guardian.ImageAdjustColor(My.Resources.XZ001E.ToBitmap(), MenuIconColorOf, True), Image)
        ColorFromPointToolStripMenuItem1.Image = CType(Guardian.ImageAdjustColor(My.Resources.XZ001E.ToBitmap(), MenuIconColorOf, True), Image)

        ' PRIS and PRCL share one resource, so they always show the same icon.
        PRIS.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI04D.ToBitmap(), MenuIconColorOf, True), Image)
        PRCL.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI04D.ToBitmap(), MenuIconColorOf, True), Image)
        PCSQ.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001V.ToBitmap(), MenuIconColorOf, True), Image)
        PSLA.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI02A.ToBitmap(), MenuIconColorOf, True), Image)
        PSLB.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI03A.ToBitmap(), MenuIconColorOf, True), Image)
        PSLC.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI01A.ToBitmap(), MenuIconColorOf, True), Image)
        PSLD.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI04A.ToBitmap(), MenuIconColorOf, True), Image)
        PSLE.Image = CType(Guardian.ImageAdjustColor(My.Resources.CA01A.ToBitmap(), MenuIconColorOf, True), Image)
        ' Six boxes share XI02D here, and the untinted boxes further down use it as well. Changing
        ' that resource changes all of them together.
        PRTA.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI02D.ToBitmap(), MenuIconColorOf, True), Image)
        PRTB.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI02D.ToBitmap(), MenuIconColorOf, True), Image)
        PRCH.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI02D.ToBitmap(), MenuIconColorOf, True), Image)
        PNDS.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI02D.ToBitmap(), MenuIconColorOf, True), Image)
        PNGD.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI02D.ToBitmap(), MenuIconColorOf, True), Image)
        PREF.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI02D.ToBitmap(), MenuIconColorOf, True), Image)
        PrintNowToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001G.ToBitmap(), MenuIconColorOf, True), Image)

        ExportSelectedToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001K.ToBitmap(), MenuIconColorOf, True), Image)
        ImportFileToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB002K.ToBitmap(), MenuIconColorOf, True), Image)

        TextToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB003E.ToBitmap(), MenuIconColorOf, True), Image)

        CopyObjectToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True), Image)
        PasteShapesToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True), Image)
        CutShapesToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB002N.ToBitmap(), MenuIconColorOf, True), Image)
        DeleteObjectToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001H.ToBitmap(), MenuIconColorOf, True), Image)
        StyleToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001Q.ToBitmap(), MenuIconColorOf, True), Image)
        ColorsToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True), Image)
        BackgroundToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True), Image)
        ImageToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True), Image)
        TextureToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True), Image)
        SquareShapeToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB002V.ToBitmap(), MenuIconColorOf, True), Image)
        SendBackwardToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI04R.ToBitmap(), MenuIconColorOf, True), Image)
        SendForwardToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI05R.ToBitmap(), MenuIconColorOf, True), Image)

        OpenBackgroundImageToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True), Image)
        BackgroundSettingsToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001E.ToBitmap(), MenuIconColorOf, True), Image)
        CopyToClipboardToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True), Image)
        PasteFromClipboardToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True), Image)
        ClearBackgroundImageToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001H.ToBitmap(), MenuIconColorOf, True), Image)
        OpenImageToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True), Image)
        InsertBackgroundImageToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True), Image)
        SaveImageToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap(), MenuIconColorOf, True), Image)
        InsertClipartToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True), Image)
        ScanOptionsToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001E.ToBitmap(), MenuIconColorOf, True), Image)
        CopyImageToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True), Image)
        PasteImageToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True), Image)
        ClearImageToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001H.ToBitmap(), MenuIconColorOf, True), Image)
        ImportFromScannerToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB004J.ToBitmap(), MenuIconColorOf, True), Image)
        CropSelectedArea.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB002N.ToBitmap(), MenuIconColorOf, True), Image)
        FullImageMarkToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001S.ToBitmap(), MenuIconColorOf, True), Image)

        EditImageToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True), Image)
        SaveFrameContentToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap(), MenuIconColorOf, True), Image)
        SetAsDesktopWallpaperToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True), Image)

        OpenTextureToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True), Image)
        InsertTextureImageToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True), Image)
        SaveImageAsToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap(), MenuIconColorOf, True), Image)
        CopyTextureToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True), Image)
        PasteTextureToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True), Image)
        EditImageToolStripMenuItem1.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True), Image)
        ClearTextureToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001H.ToBitmap(), MenuIconColorOf, True), Image)

        LinksToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI06R.ToBitmap(), MenuIconColorOf, True), Image)
        CopyLinksToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True), Image)
        PasteLinksToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True), Image)
        SendLinksToBackToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI04R.ToBitmap(), MenuIconColorOf, True), Image)
        BringLinksToFrontToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI05R.ToBitmap(), MenuIconColorOf, True), Image)
        LinkShapesToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI06R.ToBitmap(), MenuIconColorOf, True), Image)
        MarkLinksToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001I.ToBitmap(), MenuIconColorOf, True), Image)
        DeleteAllLinksToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001H.ToBitmap(), MenuIconColorOf, True), Image)
        SelectLinksAreaToolStripMenuItem1.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001S.ToBitmap(), MenuIconColorOf, True), Image)
        UndoToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001B.ToBitmap(), MenuIconColorOf, True), Image)
        MarkAllToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001I.ToBitmap(), MenuIconColorOf, True), Image)
        MoreColorsToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True), Image)
        RawShapesToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001Q.ToBitmap(), MenuIconColorOf, True), Image)

        ColorToolboxToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True), Image)
        ImageToolboxToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True), Image)

        CopyOnlyColorsToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True), Image)
        CopyOnlyStyleToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True), Image)
        PasteStyleToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True), Image)

        SetToSolidShapeToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB002Q.ToBitmap(), MenuIconColorOf, True), Image)
        SetToRubberbandToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001Q.ToBitmap(), MenuIconColorOf, True), Image)
        LockShapeToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XI03R.ToBitmap(), MenuIconColorOf, True), Image)

        AddToVariantToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True), Image)
        SelectAllTextLabelsToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001I.ToBitmap(), MenuIconColorOf, True), Image)
        SelectAllTextBoxesToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001I.ToBitmap(), MenuIconColorOf, True), Image)

        InsertCheckboxToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XA001F.ToBitmap(), MenuIconColorOf, True), Image)
        InsertNewTextToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB003E.ToBitmap(), MenuIconColorOf, True), Image)
        AddATextboxToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.IM04B.ToBitmap(), MenuIconColorOf, True), Image)
        ChangeFontAndSizeToolStripMenuItem1.Image = CType(Guardian.ImageAdjustColor(My.Resources.IM03B.ToBitmap(), MenuIconColorOf, True), Image)
        ExportToFileToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001K.ToBitmap(), MenuIconColorOf, True), Image)
        TextboxOptionsToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB001E.ToBitmap(), MenuIconColorOf, True), Image)
        CalculateAndInsertToolStripMenuItem.Image = CType(Guardian.ImageAdjustColor(My.Resources.XB002E.ToBitmap(), MenuIconColorOf, True), Image)

        ' These keep the resource's own colours. They are not passed through ImageAdjustColor, so
        ' they do not follow MenuIconColorOf.
        PIDRM.Image = My.Resources.XI02D.ToBitmap
        PIHAS.Image = My.Resources.XI02D.ToBitmap
        PISMO.Image = My.Resources.XI02D.ToBitmap
        PIREF.Image = My.Resources.XI02D.ToBitmap
        PCCL.Image = My.Resources.XI02D.ToBitmap
        ' The image is assigned before the visibility check, so the button already has its icon if
        ' it stays visible.
        PRINS.Image = My.Resources.XB002K.ToBitmap

        ' Only the file's presence is checked; its contents are never read. File.Exists returns
        ' False for a directory of that name, or when the path cannot be checked, so those cases
        ' hide the button too. Application.StartupPath has no trailing separator, hence the
        ' leading backslash.
        If IO.File.Exists(Application.StartupPath & "\Screen.txt") Then

        Else
            ' The present branch leaves Visible untouched, so the button shows only if it was
            ' already visible when this runs. Once hidden, a later call will not show it again.
            PRINS.Visible = False
        End If
    End Sub


End Class
