Partial Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.LE02 = New System.Windows.Forms.Label
        Me.LE01 = New System.Windows.Forms.Label
        Me.PRISC = New System.Windows.Forms.PictureBox
        Me.LE03 = New System.Windows.Forms.Label
        Me.LE04 = New System.Windows.Forms.Label
        Me.LE05 = New System.Windows.Forms.Label
        Me.LE09 = New System.Windows.Forms.Label
        Me.LE08 = New System.Windows.Forms.Label
        Me.LE07 = New System.Windows.Forms.Label
        Me.LE06 = New System.Windows.Forms.Label
        Me.pPANB = New System.Windows.Forms.Panel
        Me.PLDA = New System.Windows.Forms.Panel
        Me.PNSN = New System.Windows.Forms.Panel
        Me.UStyle2 = New MelviNo.uStyle
        Me.PPSN = New System.Windows.Forms.PictureBox
        Me.PNZO = New System.Windows.Forms.Panel
        Me.PZOOM = New System.Windows.Forms.PictureBox
        Me.CMPD = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AdminToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AD03ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AD01ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem65 = New System.Windows.Forms.ToolStripSeparator
        Me.RegionDataImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AD05ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AD02ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AD04ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem67 = New System.Windows.Forms.ToolStripSeparator
        Me.AD06ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AD07ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem66 = New System.Windows.Forms.ToolStripSeparator
        Me.AD08ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AD09ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem68 = New System.Windows.Forms.ToolStripSeparator
        Me.AD11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AD10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AD12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem83 = New System.Windows.Forms.ToolStripSeparator
        Me.AD13ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Ad14ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Ad15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AD16ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GenerateThumbnailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewEmptyProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem44 = New System.Windows.Forms.ToolStripSeparator
        Me.ShowWizardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem70 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsTransparentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator
        Me.OpenNewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenStudioViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintNowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripSeparator
        Me.PrinterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IncludeCanvasEdgeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IncludeEdgeFrameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IncludeImageGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem43 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintOnlyInsideFrameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DisableImageQualityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator
        Me.TemplatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Show1PageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem61 = New System.Windows.Forms.ToolStripSeparator
        Me.Show2PagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Show3PagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Show4PagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem62 = New System.Windows.Forms.ToolStripSeparator
        Me.Show5PagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Show6PagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem82 = New System.Windows.Forms.ToolStripSeparator
        Me.PageCopyContentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PagePasteContentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem80 = New System.Windows.Forms.ToolStripSeparator
        Me.ClearBoardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetShapeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator
        Me.ExportSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem57 = New System.Windows.Forms.ToolStripSeparator
        Me.MoreOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator
        Me.CalvavexStudioHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseCreativeStudioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator
        Me.CopyObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CutShapesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteShapesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.ColorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorFromPointToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripSeparator
        Me.ColorLevelsPlusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorLevelsMinusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator
        Me.CopyHtmlToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator
        Me.CloneSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripSeparator
        Me.DynamicOpacityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloneColorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DetectSameColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem52 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveCloneDataToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenCloneDataFromToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RenameShapeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem81 = New System.Windows.Forms.ToolStripSeparator
        Me.CopyOnlyColorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyOnlyStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator
        Me.CopyStyleColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripSeparator
        Me.SetToSolidShapeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetToRubberbandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LockShapeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem69 = New System.Windows.Forms.ToolStripSeparator
        Me.AddSurroundEffectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem64 = New System.Windows.Forms.ToolStripSeparator
        Me.AddToVariantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditInVariantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem91 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectionOfLockedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowLocationArrowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditShapeTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem56 = New System.Windows.Forms.ToolStripSeparator
        Me.InsertNewTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddLabelColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllTextLabelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem76 = New System.Windows.Forms.ToolStripSeparator
        Me.CenterLabelTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem72 = New System.Windows.Forms.ToolStripSeparator
        Me.ChangeFontAndSizeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DynamicTextResizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GraphicLabelHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem53 = New System.Windows.Forms.ToolStripSeparator
        Me.InsertCheckboxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem78 = New System.Windows.Forms.ToolStripSeparator
        Me.AddATextboxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllTextBoxesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearFormTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem71 = New System.Windows.Forms.ToolStripSeparator
        Me.TextboxOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DrawRoundedCornersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowTextboxGrabpointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextFormStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripSeparator
        Me.DontPrintZeroValuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem89 = New System.Windows.Forms.ToolStripSeparator
        Me.CalculateAndInsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveCalculationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CalculateCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CodeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CodeToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.CodeToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.CodeToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.CodeToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem55 = New System.Windows.Forms.ToolStripSeparator
        Me.ExportToFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripSeparator
        Me.BackgroundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenBackgroundImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BackgroundSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripSeparator
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteFromClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem79 = New System.Windows.Forms.ToolStripSeparator
        Me.ClearBackgroundImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TransparentBackgroundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertClipartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertBackgroundImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem63 = New System.Windows.Forms.ToolStripSeparator
        Me.ScanOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ScanAsDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ScanOutputDirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportFromScannerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.CopyImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem50 = New System.Windows.Forms.ToolStripSeparator
        Me.AlignImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PlaceImageToTheMiddleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PlaceImageToMiddleTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PlaceImageToMiddleBottomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem92 = New System.Windows.Forms.ToolStripSeparator
        Me.CropSelectedArea = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveSelectedArea = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem54 = New System.Windows.Forms.ToolStripSeparator
        Me.FullImageMarkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FindShapesArrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAreaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectSingleAreaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectLinksAreaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem77 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveFrameContentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem60 = New System.Windows.Forms.ToolStripSeparator
        Me.UsingTransparentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MakeImageTransparentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem59 = New System.Windows.Forms.ToolStripSeparator
        Me.SetAsDesktopWallpaperToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InsertTextureImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveImageAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem49 = New System.Windows.Forms.ToolStripSeparator
        Me.CopyTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem51 = New System.Windows.Forms.ToolStripSeparator
        Me.EditImageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ShapePositionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FullStretchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem74 = New System.Windows.Forms.ToolStripSeparator
        Me.LeftMarginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RightMarginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem75 = New System.Windows.Forms.ToolStripSeparator
        Me.MidMarginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShapeAlignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlignToTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlignToRightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator
        Me.AlignToBottomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlignToLeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem58 = New System.Windows.Forms.ToolStripSeparator
        Me.AlignToFillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MultipleResizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.SquareRatioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SquareShapeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZorderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SendToBackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SendBackwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripSeparator
        Me.BringToFrontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SendForwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.SendLinksToBackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BringLinksToFrontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem88 = New System.Windows.Forms.ToolStripSeparator
        Me.LinkShapesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UnlinkShapesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripSeparator
        Me.MarkLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteAllLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectLinksAreaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.GridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripSeparator
        Me.AlignmentToGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripSeparator
        Me.AlignmentAllToGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlignmentSelectedToGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripSeparator
        Me.AlignmentAutoSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem73 = New System.Windows.Forms.ToolStripSeparator
        Me.AlignmentOnlyXaxisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlignmentOnlyYaxisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoreColorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RawShapesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageToolboxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorToolboxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripSeparator
        Me.MarkAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeselectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PPZO = New System.Windows.Forms.PictureBox
        Me.CMZO = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Zoom100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Zoom200ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Zoom300ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PNCL = New System.Windows.Forms.Panel
        Me.PTC08 = New System.Windows.Forms.PictureBox
        Me.PTC07 = New System.Windows.Forms.PictureBox
        Me.PTC06 = New System.Windows.Forms.PictureBox
        Me.PTC05 = New System.Windows.Forms.PictureBox
        Me.PTC04 = New System.Windows.Forms.PictureBox
        Me.PTC03 = New System.Windows.Forms.PictureBox
        Me.PTC02 = New System.Windows.Forms.PictureBox
        Me.PTC01 = New System.Windows.Forms.PictureBox
        Me.PPCL = New System.Windows.Forms.PictureBox
        Me.PNIM = New System.Windows.Forms.Panel
        Me.PTI10 = New System.Windows.Forms.PictureBox
        Me.PTI09 = New System.Windows.Forms.PictureBox
        Me.PTI08 = New System.Windows.Forms.PictureBox
        Me.PTI07 = New System.Windows.Forms.PictureBox
        Me.PTI06 = New System.Windows.Forms.PictureBox
        Me.PTI05 = New System.Windows.Forms.PictureBox
        Me.PTI04 = New System.Windows.Forms.PictureBox
        Me.PTI03 = New System.Windows.Forms.PictureBox
        Me.PTI02 = New System.Windows.Forms.PictureBox
        Me.PTI01 = New System.Windows.Forms.PictureBox
        Me.PPIM = New System.Windows.Forms.PictureBox
        Me.pHOLD = New System.Windows.Forms.Panel
        Me.pDRAW = New System.Windows.Forms.PictureBox
        Me.PNSD = New System.Windows.Forms.Panel
        Me.PPSD = New System.Windows.Forms.PictureBox
        Me.UShape1 = New MelviNo.uShape
        Me.PNSS = New System.Windows.Forms.Panel
        Me.UStyle1 = New MelviNo.uStyle
        Me.PPSS = New System.Windows.Forms.PictureBox
        Me.PRUX = New System.Windows.Forms.PictureBox
        Me.CMRU = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PixelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripSeparator
        Me.MillimeterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CentimeterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripSeparator
        Me.To25ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.To50ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.To75ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem38 = New System.Windows.Forms.ToolStripSeparator
        Me.EnglishInchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PercentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PRUA = New System.Windows.Forms.PictureBox
        Me.PRUB = New System.Windows.Forms.PictureBox
        Me.PVA5 = New System.Windows.Forms.Panel
        Me.pS06 = New System.Windows.Forms.PictureBox
        Me.pS05 = New System.Windows.Forms.PictureBox
        Me.pS04 = New System.Windows.Forms.PictureBox
        Me.pS03 = New System.Windows.Forms.PictureBox
        Me.pS02 = New System.Windows.Forms.PictureBox
        Me.pS01 = New System.Windows.Forms.PictureBox
        Me.PCOK = New System.Windows.Forms.PictureBox
        Me.pShadow = New System.Windows.Forms.PictureBox
        Me.UXTR = New MelviNo.uScroll
        Me.TXTR = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LBPGB = New System.Windows.Forms.PictureBox
        Me.LBPGA = New System.Windows.Forms.PictureBox
        Me.PSLE = New System.Windows.Forms.PictureBox
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PaletteOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PaletteSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.PaletteCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PalettePasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.PaletteSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.ColorFromPointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PSLC = New System.Windows.Forms.PictureBox
        Me.PSLB = New System.Windows.Forms.PictureBox
        Me.PSLA = New System.Windows.Forms.PictureBox
        Me.PSLD = New System.Windows.Forms.PictureBox
        Me.PNBD = New System.Windows.Forms.Panel
        Me.CMTM = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.PTIP = New System.Windows.Forms.PictureBox
        Me.PTCP = New System.Windows.Forms.PictureBox
        Me.PTLI = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.PIMG = New System.Windows.Forms.PictureBox
        Me.LBPGF = New System.Windows.Forms.PictureBox
        Me.LBPGE = New System.Windows.Forms.PictureBox
        Me.LBPGD = New System.Windows.Forms.PictureBox
        Me.LBPGC = New System.Windows.Forms.PictureBox
        Me.PRIS = New System.Windows.Forms.PictureBox
        Me.PTCA = New System.Windows.Forms.PictureBox
        Me.PRCL = New System.Windows.Forms.PictureBox
        Me.PTLH = New System.Windows.Forms.PictureBox
        Me.PTLG = New System.Windows.Forms.PictureBox
        Me.PGCO = New System.Windows.Forms.PictureBox
        Me.LE11 = New System.Windows.Forms.Label
        Me.PREF = New System.Windows.Forms.PictureBox
        Me.PVA8 = New System.Windows.Forms.Panel
        Me.pGlow = New System.Windows.Forms.PictureBox
        Me.PCOM = New System.Windows.Forms.PictureBox
        Me.UCGL = New MelviNo.uScroll
        Me.LCGL = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.PVA6 = New System.Windows.Forms.Panel
        Me.PISMO = New System.Windows.Forms.PictureBox
        Me.PCOL = New System.Windows.Forms.PictureBox
        Me.pSmooth = New System.Windows.Forms.PictureBox
        Me.TXGS = New System.Windows.Forms.TextBox
        Me.UXGS = New MelviNo.uScroll
        Me.Label17 = New System.Windows.Forms.Label
        Me.PVA4 = New System.Windows.Forms.Panel
        Me.PCOG = New System.Windows.Forms.PictureBox
        Me.pEdge = New System.Windows.Forms.PictureBox
        Me.TXSW = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.USCW = New MelviNo.uScroll
        Me.PVA2 = New System.Windows.Forms.Panel
        Me.PCOH = New System.Windows.Forms.PictureBox
        Me.pBlend = New System.Windows.Forms.PictureBox
        Me.PCOI = New System.Windows.Forms.PictureBox
        Me.PCOJ = New System.Windows.Forms.PictureBox
        Me.PVA1 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.UXGB = New MelviNo.uScroll
        Me.TXGB = New System.Windows.Forms.TextBox
        Me.pGradient = New System.Windows.Forms.PictureBox
        Me.PVA7 = New System.Windows.Forms.Panel
        Me.PIREF = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.USFL = New MelviNo.uScroll
        Me.LSFL = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.USEB = New MelviNo.uScroll
        Me.USEA = New MelviNo.uScroll
        Me.Label11 = New System.Windows.Forms.Label
        Me.PCON = New System.Windows.Forms.PictureBox
        Me.LSEB = New System.Windows.Forms.TextBox
        Me.LCRF = New System.Windows.Forms.TextBox
        Me.LSEA = New System.Windows.Forms.TextBox
        Me.UCRF = New MelviNo.uScroll
        Me.Label4 = New System.Windows.Forms.Label
        Me.LCRX = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.LCRY = New System.Windows.Forms.TextBox
        Me.PVA3 = New System.Windows.Forms.Panel
        Me.pHatch = New System.Windows.Forms.PictureBox
        Me.PIHAS = New System.Windows.Forms.PictureBox
        Me.PTLF = New System.Windows.Forms.PictureBox
        Me.PTLC = New System.Windows.Forms.PictureBox
        Me.PTLE = New System.Windows.Forms.PictureBox
        Me.PTLD = New System.Windows.Forms.PictureBox
        Me.PISC = New System.Windows.Forms.Label
        Me.LE10 = New System.Windows.Forms.Label
        Me.PTLA = New System.Windows.Forms.PictureBox
        Me.UView1 = New MelviNo.uView
        Me.LR04 = New System.Windows.Forms.Label
        Me.LR01 = New System.Windows.Forms.Label
        Me.LR03 = New System.Windows.Forms.Label
        Me.LR02 = New System.Windows.Forms.Label
        Me.PEGR = New System.Windows.Forms.PictureBox
        Me.LOSB = New System.Windows.Forms.TextBox
        Me.LOSA = New System.Windows.Forms.TextBox
        Me.CMHA = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StandardShapeTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripSeparator
        Me.ChangeLineTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem41 = New System.Windows.Forms.ToolStripSeparator
        Me.ChangeEdgeTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeGlowTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem42 = New System.Windows.Forms.ToolStripSeparator
        Me.ChangeShadowTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LABV = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.PM6A = New System.Windows.Forms.Panel
        Me.PM6H = New System.Windows.Forms.Panel
        Me.PIAM2 = New System.Windows.Forms.PictureBox
        Me.PALG3 = New MelviNo.pLabel(Me.components)
        Me.PCWRT = New System.Windows.Forms.PictureBox
        Me.LM6F = New System.Windows.Forms.Label
        Me.PM6E = New System.Windows.Forms.Panel
        Me.PHDE = New System.Windows.Forms.PictureBox
        Me.PALG2 = New MelviNo.pLabel(Me.components)
        Me.LM6C = New System.Windows.Forms.Label
        Me.PM6G = New System.Windows.Forms.Panel
        Me.PBCP = New System.Windows.Forms.PictureBox
        Me.LM6E = New System.Windows.Forms.Label
        Me.PM6F = New System.Windows.Forms.Panel
        Me.CHSF = New MelviNo.uCheck
        Me.LM6D = New System.Windows.Forms.Label
        Me.CHDE = New MelviNo.uCheck
        Me.CHSG = New MelviNo.uCheck
        Me.PM6C = New System.Windows.Forms.Panel
        Me.PIAM1 = New System.Windows.Forms.PictureBox
        Me.PNGD = New System.Windows.Forms.PictureBox
        Me.PHSG = New System.Windows.Forms.PictureBox
        Me.LM6A = New System.Windows.Forms.Label
        Me.TGRD = New System.Windows.Forms.TextBox
        Me.UGRD = New MelviNo.uScroll
        Me.PM6B = New System.Windows.Forms.PictureBox
        Me.PM3A = New System.Windows.Forms.Panel
        Me.PM3H = New System.Windows.Forms.Panel
        Me.PIAC5 = New System.Windows.Forms.PictureBox
        Me.PALC5 = New MelviNo.pLabel(Me.components)
        Me.LM3G = New System.Windows.Forms.Label
        Me.PM3G = New System.Windows.Forms.Panel
        Me.PIAC4 = New System.Windows.Forms.PictureBox
        Me.PALC4 = New MelviNo.pLabel(Me.components)
        Me.LM3F = New System.Windows.Forms.Label
        Me.PM3C = New System.Windows.Forms.Panel
        Me.PNDS = New System.Windows.Forms.PictureBox
        Me.LM3A = New System.Windows.Forms.Label
        Me.CHIT = New MelviNo.uCheck
        Me.CHFM = New MelviNo.uCheck
        Me.PM3D = New System.Windows.Forms.Panel
        Me.PIAC1 = New System.Windows.Forms.PictureBox
        Me.PALC2 = New MelviNo.pLabel(Me.components)
        Me.LM3B = New System.Windows.Forms.Label
        Me.PALC1 = New MelviNo.pLabel(Me.components)
        Me.PM3B = New System.Windows.Forms.PictureBox
        Me.PM3F = New System.Windows.Forms.Panel
        Me.PIAC2 = New System.Windows.Forms.PictureBox
        Me.PALC3 = New MelviNo.pLabel(Me.components)
        Me.LM3D = New System.Windows.Forms.Label
        Me.PM3E = New System.Windows.Forms.Panel
        Me.PIAC3 = New System.Windows.Forms.PictureBox
        Me.LM3C = New System.Windows.Forms.Label
        Me.UABV = New MelviNo.uScroll
        Me.PM2A = New System.Windows.Forms.Panel
        Me.PM2F = New System.Windows.Forms.Panel
        Me.PIAG1 = New System.Windows.Forms.PictureBox
        Me.PRTA = New System.Windows.Forms.PictureBox
        Me.LROB = New System.Windows.Forms.Label
        Me.LROA = New System.Windows.Forms.Label
        Me.UAOR = New MelviNo.uScroll
        Me.LM2D = New System.Windows.Forms.Label
        Me.LAOR = New System.Windows.Forms.TextBox
        Me.PM2C = New System.Windows.Forms.Panel
        Me.CHVP = New MelviNo.uCheck
        Me.CVIS = New MelviNo.uCheck
        Me.CHLC = New MelviNo.uCheck
        Me.LM2A = New System.Windows.Forms.Label
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.PM2E = New System.Windows.Forms.Panel
        Me.PCSQ = New System.Windows.Forms.PictureBox
        Me.POTD = New System.Windows.Forms.PictureBox
        Me.POTC = New System.Windows.Forms.PictureBox
        Me.UOSD = New MelviNo.uScroll
        Me.UOSC = New MelviNo.uScroll
        Me.LOTC = New System.Windows.Forms.TextBox
        Me.LOTD = New System.Windows.Forms.TextBox
        Me.LM2C = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.LOSD = New System.Windows.Forms.TextBox
        Me.LOSC = New System.Windows.Forms.TextBox
        Me.PM2B = New System.Windows.Forms.PictureBox
        Me.PM2G = New System.Windows.Forms.Panel
        Me.CHMA = New MelviNo.uCheck
        Me.CHMC = New MelviNo.uCheck
        Me.LM2E = New System.Windows.Forms.Label
        Me.CHMB = New MelviNo.uCheck
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.PictureBox23 = New System.Windows.Forms.PictureBox
        Me.PM2D = New System.Windows.Forms.Panel
        Me.LOTB = New System.Windows.Forms.TextBox
        Me.LOTA = New System.Windows.Forms.TextBox
        Me.LM2B = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.POVY = New System.Windows.Forms.PictureBox
        Me.POTY = New System.Windows.Forms.PictureBox
        Me.POTX = New System.Windows.Forms.PictureBox
        Me.POVX = New System.Windows.Forms.PictureBox
        Me.TmRuler = New System.Windows.Forms.Timer(Me.components)
        Me.TmTech = New System.Windows.Forms.Timer(Me.components)
        Me.TmUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.OU10 = New System.Windows.Forms.PictureBox
        Me.PM1A = New System.Windows.Forms.Panel
        Me.PM1G = New System.Windows.Forms.Panel
        Me.PIAA5 = New System.Windows.Forms.PictureBox
        Me.PALB13 = New MelviNo.pLabel(Me.components)
        Me.LM1E = New System.Windows.Forms.Label
        Me.PALB12 = New MelviNo.pLabel(Me.components)
        Me.PALB11 = New MelviNo.pLabel(Me.components)
        Me.PM1F = New System.Windows.Forms.Panel
        Me.PIAA4 = New System.Windows.Forms.PictureBox
        Me.PALB10 = New MelviNo.pLabel(Me.components)
        Me.LM1D = New System.Windows.Forms.Label
        Me.PALB9 = New MelviNo.pLabel(Me.components)
        Me.PALB8 = New MelviNo.pLabel(Me.components)
        Me.PM1E = New System.Windows.Forms.Panel
        Me.PIAA3 = New System.Windows.Forms.PictureBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.PALB7 = New MelviNo.pLabel(Me.components)
        Me.PALB6 = New MelviNo.pLabel(Me.components)
        Me.PALB5 = New MelviNo.pLabel(Me.components)
        Me.LM1C = New System.Windows.Forms.Label
        Me.PM1C = New System.Windows.Forms.Panel
        Me.PIAA1 = New System.Windows.Forms.PictureBox
        Me.PALB2 = New MelviNo.pLabel(Me.components)
        Me.PALB1 = New MelviNo.pLabel(Me.components)
        Me.LM1A = New System.Windows.Forms.Label
        Me.PIDRM = New System.Windows.Forms.PictureBox
        Me.PM1B = New System.Windows.Forms.PictureBox
        Me.PM1D = New System.Windows.Forms.Panel
        Me.PIAA2 = New System.Windows.Forms.PictureBox
        Me.PALB4 = New MelviNo.pLabel(Me.components)
        Me.PALB3 = New MelviNo.pLabel(Me.components)
        Me.LM1B = New System.Windows.Forms.Label
        Me.TmScroll = New System.Windows.Forms.Timer(Me.components)
        Me.PBUI = New System.Windows.Forms.PictureBox
        Me.CMRF = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PM7A = New System.Windows.Forms.Panel
        Me.PALF12 = New MelviNo.pLabel(Me.components)
        Me.PALF11 = New MelviNo.pLabel(Me.components)
        Me.PALF10 = New MelviNo.pLabel(Me.components)
        Me.PALF9 = New MelviNo.pLabel(Me.components)
        Me.PALF8 = New MelviNo.pLabel(Me.components)
        Me.PALF7 = New MelviNo.pLabel(Me.components)
        Me.PALF6 = New MelviNo.pLabel(Me.components)
        Me.PALF5 = New MelviNo.pLabel(Me.components)
        Me.PALF4 = New MelviNo.pLabel(Me.components)
        Me.PALF3 = New MelviNo.pLabel(Me.components)
        Me.PALF1 = New MelviNo.pLabel(Me.components)
        Me.PM7B = New System.Windows.Forms.PictureBox
        Me.PM8A = New System.Windows.Forms.Panel
        Me.PM8B = New System.Windows.Forms.PictureBox
        Me.BlockTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TmPixel = New System.Windows.Forms.Timer(Me.components)
        Me.PM5B = New System.Windows.Forms.PictureBox
        Me.PM5D = New System.Windows.Forms.Panel
        Me.PCCL = New System.Windows.Forms.PictureBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.UCOA = New MelviNo.uScroll
        Me.UCOB = New MelviNo.uScroll
        Me.UCOG = New MelviNo.uScroll
        Me.UCOR = New MelviNo.uScroll
        Me.LCOG = New System.Windows.Forms.TextBox
        Me.LCOB = New System.Windows.Forms.TextBox
        Me.LCOA = New System.Windows.Forms.TextBox
        Me.LCOR = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.PM5E = New System.Windows.Forms.Panel
        Me.LM5B = New System.Windows.Forms.Label
        Me.PCOE = New System.Windows.Forms.PictureBox
        Me.PCOA = New System.Windows.Forms.PictureBox
        Me.PCOC = New System.Windows.Forms.PictureBox
        Me.PCOX = New System.Windows.Forms.PictureBox
        Me.PCOB = New System.Windows.Forms.PictureBox
        Me.PCOD = New System.Windows.Forms.PictureBox
        Me.PCOF = New System.Windows.Forms.PictureBox
        Me.PM5C = New System.Windows.Forms.Panel
        Me.PIAE1 = New System.Windows.Forms.PictureBox
        Me.PALE1 = New MelviNo.pLabel(Me.components)
        Me.LM5A = New System.Windows.Forms.Label
        Me.PM5F = New System.Windows.Forms.Panel
        Me.pPenSize = New System.Windows.Forms.PictureBox
        Me.LM5C = New System.Windows.Forms.Label
        Me.PM5G = New System.Windows.Forms.Panel
        Me.pPalette = New System.Windows.Forms.PictureBox
        Me.LM5D = New System.Windows.Forms.Label
        Me.PM5H = New System.Windows.Forms.Panel
        Me.PDRE = New System.Windows.Forms.PictureBox
        Me.PDRD = New System.Windows.Forms.PictureBox
        Me.PDRA = New System.Windows.Forms.PictureBox
        Me.PDRC = New System.Windows.Forms.PictureBox
        Me.PDRB = New System.Windows.Forms.PictureBox
        Me.LM5E = New System.Windows.Forms.Label
        Me.PM5A = New System.Windows.Forms.Panel
        Me.dlgPrint = New System.Windows.Forms.PrintDialog
        Me.dlgPrintPreview = New System.Windows.Forms.PrintPreviewDialog
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TmLive = New System.Windows.Forms.Timer(Me.components)
        Me.PNTM = New System.Windows.Forms.Panel
        Me.UTemplates1 = New MelviNo.uTemplates
        Me.PETM = New System.Windows.Forms.PictureBox
        Me.TmFocus = New System.Windows.Forms.Timer(Me.components)
        Me.TmVariant = New System.Windows.Forms.Timer(Me.components)
        Me.TmRelease = New System.Windows.Forms.Timer(Me.components)
        Me.TmAuto = New System.Windows.Forms.Timer(Me.components)
        Me.CMSO = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SMO01ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SMO02ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CMRL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RFL00ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem46 = New System.Windows.Forms.ToolStripSeparator
        Me.RFL01ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RFL02ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem47 = New System.Windows.Forms.ToolStripSeparator
        Me.RFL03ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RFL04ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem48 = New System.Windows.Forms.ToolStripSeparator
        Me.RFL05ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RFL06ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TmSave = New System.Windows.Forms.Timer(Me.components)
        Me.PM4B = New System.Windows.Forms.PictureBox
        Me.PM4C = New System.Windows.Forms.Panel
        Me.PIAD1 = New System.Windows.Forms.PictureBox
        Me.LM4A = New System.Windows.Forms.Label
        Me.TXXC = New System.Windows.Forms.TextBox
        Me.TXYC = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.PM4E = New System.Windows.Forms.Panel
        Me.PIAD4 = New System.Windows.Forms.PictureBox
        Me.UATR = New MelviNo.uScroll
        Me.LM4C = New System.Windows.Forms.Label
        Me.LATR = New System.Windows.Forms.TextBox
        Me.LRTA = New System.Windows.Forms.Label
        Me.LRTB = New System.Windows.Forms.Label
        Me.PRTB = New System.Windows.Forms.PictureBox
        Me.PM4D = New System.Windows.Forms.Panel
        Me.PTAF = New System.Windows.Forms.PictureBox
        Me.PTAE = New System.Windows.Forms.PictureBox
        Me.LM4B = New System.Windows.Forms.Label
        Me.PTAB = New System.Windows.Forms.PictureBox
        Me.PTAD = New System.Windows.Forms.PictureBox
        Me.PTAA = New System.Windows.Forms.PictureBox
        Me.PTAC = New System.Windows.Forms.PictureBox
        Me.PM4F = New System.Windows.Forms.Panel
        Me.LM4D = New System.Windows.Forms.Label
        Me.PTSA = New System.Windows.Forms.PictureBox
        Me.PTSC = New System.Windows.Forms.PictureBox
        Me.PTSE = New System.Windows.Forms.PictureBox
        Me.PTSB = New System.Windows.Forms.PictureBox
        Me.PTSD = New System.Windows.Forms.PictureBox
        Me.PM4G = New System.Windows.Forms.Panel
        Me.PIAD2 = New System.Windows.Forms.PictureBox
        Me.PALD2 = New MelviNo.pLabel(Me.components)
        Me.PALD1 = New MelviNo.pLabel(Me.components)
        Me.LM4E = New System.Windows.Forms.Label
        Me.PM4A = New System.Windows.Forms.Panel
        Me.PM4H = New System.Windows.Forms.Panel
        Me.PIAD3 = New System.Windows.Forms.PictureBox
        Me.PRCH = New System.Windows.Forms.PictureBox
        Me.PALD4 = New MelviNo.pLabel(Me.components)
        Me.PALD3 = New MelviNo.pLabel(Me.components)
        Me.LM4F = New System.Windows.Forms.Label
        Me.PRINS = New System.Windows.Forms.PictureBox
        Me.TmThumbnail = New System.Windows.Forms.Timer(Me.components)
        Me.TmZoom = New System.Windows.Forms.Timer(Me.components)
        Me.CMRT = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RotateFromLeftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RotateOnMiddleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RotateFromRightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem84 = New System.Windows.Forms.ToolStripSeparator
        Me.FillObjectWithTextToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DrawTextOnPathToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TmForm = New System.Windows.Forms.Timer(Me.components)
        Me.TmIcons = New System.Windows.Forms.Timer(Me.components)
        Me.PCM1 = New System.Windows.Forms.PictureBox
        Me.TmSlide = New System.Windows.Forms.Timer(Me.components)
        Me.TmResize = New System.Windows.Forms.Timer(Me.components)
        Me.TmRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.TmUndo = New System.Windows.Forms.Timer(Me.components)
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CMTX = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InsertCheckboxToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TmImageArray = New System.Windows.Forms.Timer(Me.components)
        Me.CMDS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FillObjectWithTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DrawTextOnPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HideObjectNotTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CMGD = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowGridToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PEAB = New System.Windows.Forms.PictureBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.PNAC = New System.Windows.Forms.Panel
        Me.Label36 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.LACL = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.LHOM = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.LC03 = New System.Windows.Forms.Label
        Me.LC04 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.LMAI = New System.Windows.Forms.Label
        Me.PSAVE = New System.Windows.Forms.PictureBox
        Me.TmEnabled = New System.Windows.Forms.Timer(Me.components)
        Me.TmWizard = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PRISC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pPANB.SuspendLayout()
        Me.PLDA.SuspendLayout()
        Me.PNSN.SuspendLayout()
        CType(Me.PPSN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNZO.SuspendLayout()
        CType(Me.PZOOM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMPD.SuspendLayout()
        CType(Me.PPZO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMZO.SuspendLayout()
        Me.PNCL.SuspendLayout()
        CType(Me.PTC08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTC07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTC06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTC05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTC04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTC03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTC02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTC01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PPCL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNIM.SuspendLayout()
        CType(Me.PTI10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTI09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTI08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTI07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTI06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTI05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTI04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTI03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTI02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTI01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PPIM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pHOLD.SuspendLayout()
        CType(Me.pDRAW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNSD.SuspendLayout()
        CType(Me.PPSD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNSS.SuspendLayout()
        CType(Me.PPSS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PRUX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMRU.SuspendLayout()
        CType(Me.PRUA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PRUB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PVA5.SuspendLayout()
        CType(Me.pS06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pS05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pS04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pS03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pS02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pS01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pShadow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LBPGB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LBPGA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMPL.SuspendLayout()
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNBD.SuspendLayout()
        Me.CMTM.SuspendLayout()
        CType(Me.PTIP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTCP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTLI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIMG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LBPGF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LBPGE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LBPGD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LBPGC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PRIS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTCA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PRCL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTLH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTLG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PGCO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PREF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PVA8.SuspendLayout()
        CType(Me.pGlow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PVA6.SuspendLayout()
        CType(Me.PISMO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pSmooth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PVA4.SuspendLayout()
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
        Me.InitializeComponentPart7()
    End Sub
End Class
