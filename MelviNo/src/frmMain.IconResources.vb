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
        PIAC1.Image = Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap(), MenuIconColorOf, True)
        ' Every tinted icon goes through the same call with MenuIconColorOf and True. A control
        ' added here should use the same call shape to match the rest.
        PIAC2.Image = Guardian.ImageAdjustColor(My.Resources.XI16R.ToBitmap(), MenuIconColorOf, True)
        PIAC3.Image = Guardian.ImageAdjustColor(My.Resources.IM07B.ToBitmap(), MenuIconColorOf, True)
        PIAC4.Image = Guardian.ImageAdjustColor(My.Resources.IM06B.ToBitmap(), MenuIconColorOf, True)
        PIAC5.Image = Guardian.ImageAdjustColor(My.Resources.XB001Q.ToBitmap(), MenuIconColorOf, True)
        'TOOL STRIP BACKCOLOR
        PIAD1.BackColor = PM4A.BackColor
        ' Same copy rule as the strip above, taken from PM4A.
        PIAD2.BackColor = PM4A.BackColor
        PIAD3.BackColor = PM4A.BackColor
        PIAD4.BackColor = PM4A.BackColor
        'ICONS
        PIAD1.Image = Guardian.ImageAdjustColor(My.Resources.LO02X.ToBitmap(), MenuIconColorOf, True)
        PIAD2.Image = Guardian.ImageAdjustColor(My.Resources.IM05B.ToBitmap(), MenuIconColorOf, True)
        PIAD3.Image = Guardian.ImageAdjustColor(My.Resources.IM03B.ToBitmap(), MenuIconColorOf, True)
        PIAD4.Image = Guardian.ImageAdjustColor(My.Resources.IM08B.ToBitmap(), MenuIconColorOf, True)
        '-------------------------------------------------
        '-----GRID SETTINGS TOOL STRIP BACKCOLOR---------
        '-------------------------------------------------
        PIAG1.BackColor = PM2A.BackColor
        'ICONS
        PIAG1.Image = Guardian.ImageAdjustColor(My.Resources.IM08B.ToBitmap(), MenuIconColorOf, True)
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
        PIAE1.Image = Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True)
        '-------------------------------------------------
        '-----FRAME TOOL STRIP BACKCOLOR------
        '-------------------------------------------------
        PIAM1.BackColor = PM6A.BackColor
        ' Frame strip colours come from PM6A. PIAM2 reuses the XI16R icon that PIAC2 also shows.
        PIAM2.BackColor = PM6A.BackColor
        PIAM1.Image = Guardian.ImageAdjustColor(My.Resources.XS004Z.ToBitmap(), MenuIconColorOf, True)
        PIAM2.Image = Guardian.ImageAdjustColor(My.Resources.XI16R.ToBitmap(), MenuIconColorOf, True)
        'ACCENT ICONS FOR PREVIEW
        PictureBox18.Image = Guardian.ImageAdjustColor(My.Resources.XI03R.ToBitmap(), MenuIconColorOf, True)
        ' Preview accent icons take the same tint as the menus, not a separate accent colour.
        PictureBox19.Image = Guardian.ImageAdjustColor(My.Resources.XI13R.ToBitmap(), MenuIconColorOf, True)
        PictureBox20.Image = Guardian.ImageAdjustColor(My.Resources.XI12R.ToBitmap(), MenuIconColorOf, True)
        'ACCENT ICONS FOR PAGES
        PictureBox23.Image = Guardian.ImageAdjustColor(My.Resources.TO01A.ToBitmap(), MenuIconColorOf, True)
        PictureBox22.Image = Guardian.ImageAdjustColor(My.Resources.TO02A.ToBitmap(), MenuIconColorOf, True)
        PictureBox21.Image = Guardian.ImageAdjustColor(My.Resources.TO03A.ToBitmap(), MenuIconColorOf, True)
        'ACCENT ICONS FOR COLOR SELECTION
        PCM1.Image = Guardian.ImageAdjustColor(My.Resources.XGR0A.ToBitmap(), MenuIconColorOf, True)
        'BUTTONS MAIN REST
        PTI01.Image = Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True)
        ' PTI01 to PTI04 use the same resources as the Palette Open, Save, Copy and Paste menu
        ' items, so the buttons and menu entries look alike.
        PTI02.Image = Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap(), MenuIconColorOf, True)
        PTI03.Image = Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True)
        PTI04.Image = Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True)
        PTI05.Image = Guardian.ImageAdjustColor(My.Resources.XB001P.ToBitmap(), MenuIconColorOf, True)
        PTI06.Image = Guardian.ImageAdjustColor(My.Resources.XB001R.ToBitmap(), MenuIconColorOf, True)
        PTI07.Image = Guardian.ImageAdjustColor(My.Resources.XB001S.ToBitmap(), MenuIconColorOf, True)
        PTI08.Image = Guardian.ImageAdjustColor(My.Resources.XA002F.ToBitmap(), MenuIconColorOf, True)
        PTI09.Image = Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True)
        PTI10.Image = Guardian.ImageAdjustColor(My.Resources.XI01R.ToBitmap(), MenuIconColorOf, True)
        'MENU ITEMS
        PaletteOpenToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True)
        ' Copy entries throughout use XB001N and paste entries use XB001M. Keep that pairing when
        ' adding new copy or paste items.
        PaletteSaveToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap(), MenuIconColorOf, True)
        PaletteCopyToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True)
        PalettePasteToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True)
        PaletteSelectToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True)
        ColorFromPointToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XZ001E.ToBitmap(), MenuIconColorOf, True)
        EditShapeTextToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB003N.ToBitmap(), MenuIconColorOf, True)
        AddLabelColumnsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.CO01T.ToBitmap(), MenuIconColorOf, True)
        InsertCheckboxToolStripMenuItem1.Image = Guardian.ImageAdjustColor(My.Resources.XA001F.ToBitmap(), MenuIconColorOf, True)
        FileToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB003J.ToBitmap(), MenuIconColorOf, True)
        OpenStudioViewerToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XI08R.ToBitmap(), MenuIconColorOf, True)
        NewEmptyProjectToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB002J.ToBitmap(), MenuIconColorOf, True)
        OpenToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True)
        SaveToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap(), MenuIconColorOf, True)
        PrintSettingsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001E.ToBitmap(), MenuIconColorOf, True)
        MoreOptionsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001E.ToBitmap(), MenuIconColorOf, True)
        ClearBoardToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001H.ToBitmap(), MenuIconColorOf, True)
        PageCopyContentToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True)
        PagePasteContentToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True)
        CopyColorToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True)
        PasteColorToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True)
        DetectSameColorToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XI08R.ToBitmap(), MenuIconColorOf, True)

        ' PTC01 and PTC02 follow the same copy and paste pairing as the menu items.
        PTC01.Image = Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True)
        PTC02.Image = Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True)
        PTC03.Image = Guardian.ImageAdjustColor(My.Resources.XI05E.ToBitmap(), MenuIconColorOf, True)
        PTC04.Image = Guardian.ImageAdjustColor(My.Resources.XI07E.ToBitmap(), MenuIconColorOf, True)
        PTC05.Image = Guardian.ImageAdjustColor(My.Resources.XB002M.ToBitmap(), MenuIconColorOf, True)
        ' Each toolbar button and its matching menu item take the same resource: PTC05 with
        ' CloneColors, PTC06 with CloneSettings, PTC07 with ColorSelection, and PTC08 with
        ' ColorFromPoint1.
        CloneColorsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB002M.ToBitmap(), MenuIconColorOf, True)
        PTC06.Image = Guardian.ImageAdjustColor(My.Resources.XB001E.ToBitmap(), MenuIconColorOf, True)
        CloneSettingsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001E.ToBitmap(), MenuIconColorOf, True)
        PTC07.Image = Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True)
        ColorSelectionToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True)
        PTC08.Image = Guardian.ImageAdjustColor(My.Resources.XZ001E.ToBitmap(), MenuIconColorOf, True)
        ColorFromPointToolStripMenuItem1.Image = Guardian.ImageAdjustColor(My.Resources.XZ001E.ToBitmap(), MenuIconColorOf, True)

        ' PRIS and PRCL share one resource, so they always show the same icon.
        PRIS.Image = Guardian.ImageAdjustColor(My.Resources.XI04D.ToBitmap(), MenuIconColorOf, True)
        PRCL.Image = Guardian.ImageAdjustColor(My.Resources.XI04D.ToBitmap(), MenuIconColorOf, True)
        PCSQ.Image = Guardian.ImageAdjustColor(My.Resources.XB001V.ToBitmap(), MenuIconColorOf, True)
        PSLA.Image = Guardian.ImageAdjustColor(My.Resources.XI02A.ToBitmap(), MenuIconColorOf, True)
        PSLB.Image = Guardian.ImageAdjustColor(My.Resources.XI03A.ToBitmap(), MenuIconColorOf, True)
        PSLC.Image = Guardian.ImageAdjustColor(My.Resources.XI01A.ToBitmap(), MenuIconColorOf, True)
        PSLD.Image = Guardian.ImageAdjustColor(My.Resources.XI04A.ToBitmap(), MenuIconColorOf, True)
        PSLE.Image = Guardian.ImageAdjustColor(My.Resources.CA01A.ToBitmap(), MenuIconColorOf, True)
        ' Six boxes share XI02D here, and the untinted boxes further down use it as well. Changing
        ' that resource changes all of them together.
        PRTA.Image = Guardian.ImageAdjustColor(My.Resources.XI02D.ToBitmap(), MenuIconColorOf, True)
        PRTB.Image = Guardian.ImageAdjustColor(My.Resources.XI02D.ToBitmap(), MenuIconColorOf, True)
        PRCH.Image = Guardian.ImageAdjustColor(My.Resources.XI02D.ToBitmap(), MenuIconColorOf, True)
        PNDS.Image = Guardian.ImageAdjustColor(My.Resources.XI02D.ToBitmap(), MenuIconColorOf, True)
        PNGD.Image = Guardian.ImageAdjustColor(My.Resources.XI02D.ToBitmap(), MenuIconColorOf, True)
        PREF.Image = Guardian.ImageAdjustColor(My.Resources.XI02D.ToBitmap(), MenuIconColorOf, True)
        PrintNowToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001G.ToBitmap(), MenuIconColorOf, True)

        ExportSelectedToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001K.ToBitmap(), MenuIconColorOf, True)
        ImportFileToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB002K.ToBitmap(), MenuIconColorOf, True)

        TextToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB003E.ToBitmap(), MenuIconColorOf, True)

        CopyObjectToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True)
        PasteShapesToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True)
        CutShapesToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB002N.ToBitmap(), MenuIconColorOf, True)
        DeleteObjectToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001H.ToBitmap(), MenuIconColorOf, True)
        StyleToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001Q.ToBitmap(), MenuIconColorOf, True)
        ColorsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True)
        BackgroundToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True)
        ImageToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True)
        TextureToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True)
        SquareShapeToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB002V.ToBitmap(), MenuIconColorOf, True)
        SendBackwardToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XI04R.ToBitmap(), MenuIconColorOf, True)
        SendForwardToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XI05R.ToBitmap(), MenuIconColorOf, True)

        OpenBackgroundImageToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True)
        BackgroundSettingsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001E.ToBitmap(), MenuIconColorOf, True)
        CopyToClipboardToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True)
        PasteFromClipboardToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True)
        ClearBackgroundImageToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001H.ToBitmap(), MenuIconColorOf, True)
        OpenImageToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True)
        InsertBackgroundImageToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True)
        SaveImageToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap(), MenuIconColorOf, True)
        InsertClipartToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True)
        ScanOptionsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001E.ToBitmap(), MenuIconColorOf, True)
        CopyImageToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True)
        PasteImageToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True)
        ClearImageToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001H.ToBitmap(), MenuIconColorOf, True)
        ImportFromScannerToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB004J.ToBitmap(), MenuIconColorOf, True)
        CropSelectedArea.Image = Guardian.ImageAdjustColor(My.Resources.XB002N.ToBitmap(), MenuIconColorOf, True)
        FullImageMarkToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001S.ToBitmap(), MenuIconColorOf, True)

        EditImageToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True)
        SaveFrameContentToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap(), MenuIconColorOf, True)
        SetAsDesktopWallpaperToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True)

        OpenTextureToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True)
        InsertTextureImageToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap(), MenuIconColorOf, True)
        SaveImageAsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap(), MenuIconColorOf, True)
        CopyTextureToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True)
        PasteTextureToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True)
        EditImageToolStripMenuItem1.Image = Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True)
        ClearTextureToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001H.ToBitmap(), MenuIconColorOf, True)

        LinksToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XI06R.ToBitmap(), MenuIconColorOf, True)
        CopyLinksToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True)
        PasteLinksToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True)
        SendLinksToBackToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XI04R.ToBitmap(), MenuIconColorOf, True)
        BringLinksToFrontToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XI05R.ToBitmap(), MenuIconColorOf, True)
        LinkShapesToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XI06R.ToBitmap(), MenuIconColorOf, True)
        MarkLinksToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001I.ToBitmap(), MenuIconColorOf, True)
        DeleteAllLinksToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001H.ToBitmap(), MenuIconColorOf, True)
        SelectLinksAreaToolStripMenuItem1.Image = Guardian.ImageAdjustColor(My.Resources.XB001S.ToBitmap(), MenuIconColorOf, True)
        UndoToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001B.ToBitmap(), MenuIconColorOf, True)
        MarkAllToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001I.ToBitmap(), MenuIconColorOf, True)
        MoreColorsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True)
        RawShapesToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001Q.ToBitmap(), MenuIconColorOf, True)

        ColorToolboxToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True)
        ImageToolboxToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001A.ToBitmap(), MenuIconColorOf, True)

        CopyOnlyColorsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True)
        CopyOnlyStyleToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap(), MenuIconColorOf, True)
        PasteStyleToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap(), MenuIconColorOf, True)

        SetToSolidShapeToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB002Q.ToBitmap(), MenuIconColorOf, True)
        SetToRubberbandToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001Q.ToBitmap(), MenuIconColorOf, True)
        LockShapeToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XI03R.ToBitmap(), MenuIconColorOf, True)

        AddToVariantToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001F.ToBitmap(), MenuIconColorOf, True)
        SelectAllTextLabelsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001I.ToBitmap(), MenuIconColorOf, True)
        SelectAllTextBoxesToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001I.ToBitmap(), MenuIconColorOf, True)

        InsertCheckboxToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XA001F.ToBitmap(), MenuIconColorOf, True)
        InsertNewTextToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB003E.ToBitmap(), MenuIconColorOf, True)
        AddATextboxToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.IM04B.ToBitmap(), MenuIconColorOf, True)
        ChangeFontAndSizeToolStripMenuItem1.Image = Guardian.ImageAdjustColor(My.Resources.IM03B.ToBitmap(), MenuIconColorOf, True)
        ExportToFileToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001K.ToBitmap(), MenuIconColorOf, True)
        TextboxOptionsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001E.ToBitmap(), MenuIconColorOf, True)
        CalculateAndInsertToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB002E.ToBitmap(), MenuIconColorOf, True)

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
