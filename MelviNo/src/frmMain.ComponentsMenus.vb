Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.Drawing.Text
Imports itextsharp

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.ToolStripMenuItem78.Size = New System.Drawing.Size(220, 6)
        '
        'AddATextboxToolStripMenuItem
        '
        Me.AddATextboxToolStripMenuItem.Name = "AddATextboxToolStripMenuItem"
        Me.AddATextboxToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.AddATextboxToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.AddATextboxToolStripMenuItem.Text = "Add New Textbox..."
        '
        'SelectAllTextBoxesToolStripMenuItem
        '
        Me.SelectAllTextBoxesToolStripMenuItem.Name = "SelectAllTextBoxesToolStripMenuItem"
        Me.SelectAllTextBoxesToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.SelectAllTextBoxesToolStripMenuItem.Text = "Select all Text Boxes"
        '
        'ClearFormTextToolStripMenuItem
        '
        Me.ClearFormTextToolStripMenuItem.Name = "ClearFormTextToolStripMenuItem"
        Me.ClearFormTextToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.ClearFormTextToolStripMenuItem.Text = "Clear Textbox values"
        '
        'ToolStripMenuItem71
        '
        Me.ToolStripMenuItem71.Name = "ToolStripMenuItem71"
        Me.ToolStripMenuItem71.Size = New System.Drawing.Size(220, 6)
        '
        'TextboxOptionsToolStripMenuItem
        '
        Me.TextboxOptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DrawRoundedCornersToolStripMenuItem, Me.ShowTextboxGrabpointToolStripMenuItem, Me.TextFormStyleToolStripMenuItem, Me.ToolStripMenuItem30, Me.DontPrintZeroValuesToolStripMenuItem})
        Me.TextboxOptionsToolStripMenuItem.Name = "TextboxOptionsToolStripMenuItem"
        Me.TextboxOptionsToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.TextboxOptionsToolStripMenuItem.Text = "Textbox Options"
        '
        'DrawRoundedCornersToolStripMenuItem
        '
        Me.DrawRoundedCornersToolStripMenuItem.Checked = True
        Me.DrawRoundedCornersToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DrawRoundedCornersToolStripMenuItem.Name = "DrawRoundedCornersToolStripMenuItem"
        Me.DrawRoundedCornersToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.DrawRoundedCornersToolStripMenuItem.Text = "Draw Rounded Corners"
        '
        'ShowTextboxGrabpointToolStripMenuItem
        '
        Me.ShowTextboxGrabpointToolStripMenuItem.Checked = True
        Me.ShowTextboxGrabpointToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowTextboxGrabpointToolStripMenuItem.Name = "ShowTextboxGrabpointToolStripMenuItem"
        Me.ShowTextboxGrabpointToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ShowTextboxGrabpointToolStripMenuItem.Text = "Show Textbox Grabpoint"
        '
        'TextFormStyleToolStripMenuItem
        '
        Me.TextFormStyleToolStripMenuItem.Name = "TextFormStyleToolStripMenuItem"
        Me.TextFormStyleToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.TextFormStyleToolStripMenuItem.Text = "Text Form Style"
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(199, 6)
        '
        'DontPrintZeroValuesToolStripMenuItem
        '
        Me.DontPrintZeroValuesToolStripMenuItem.Name = "DontPrintZeroValuesToolStripMenuItem"
        Me.DontPrintZeroValuesToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.DontPrintZeroValuesToolStripMenuItem.Text = "Don't print zero values"
        '
        'ToolStripMenuItem89
        '
        Me.ToolStripMenuItem89.Name = "ToolStripMenuItem89"
        Me.ToolStripMenuItem89.Size = New System.Drawing.Size(220, 6)
        '
        'CalculateAndInsertToolStripMenuItem
        '
        Me.CalculateAndInsertToolStripMenuItem.Name = "CalculateAndInsertToolStripMenuItem"
        Me.CalculateAndInsertToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.CalculateAndInsertToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.CalculateAndInsertToolStripMenuItem.Text = "Calculate and Insert"
        '
        'RemoveCalculationToolStripMenuItem
        '
        Me.RemoveCalculationToolStripMenuItem.Name = "RemoveCalculationToolStripMenuItem"
        Me.RemoveCalculationToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.RemoveCalculationToolStripMenuItem.Text = "Remove Calculation"
        '
        'CalculateCodeToolStripMenuItem
        '
        Me.CalculateCodeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CodeToolStripMenuItem, Me.CodeToolStripMenuItem1, Me.CodeToolStripMenuItem2, Me.CodeToolStripMenuItem3, Me.CodeToolStripMenuItem4, Me.CodeToolStripMenuItem5})
        Me.CalculateCodeToolStripMenuItem.Name = "CalculateCodeToolStripMenuItem"
        Me.CalculateCodeToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.CalculateCodeToolStripMenuItem.Text = "Calculate Code"
        '
        'CodeToolStripMenuItem
        '
        Me.CodeToolStripMenuItem.Name = "CodeToolStripMenuItem"
        Me.CodeToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.CodeToolStripMenuItem.Text = "Calculate with %"
        '
        'CodeToolStripMenuItem1
        '
        Me.CodeToolStripMenuItem1.Name = "CodeToolStripMenuItem1"
        Me.CodeToolStripMenuItem1.Size = New System.Drawing.Size(162, 22)
        Me.CodeToolStripMenuItem1.Text = "Calculate with /"
        '
        'CodeToolStripMenuItem2
        '
        Me.CodeToolStripMenuItem2.Name = "CodeToolStripMenuItem2"
        Me.CodeToolStripMenuItem2.Size = New System.Drawing.Size(162, 22)
        Me.CodeToolStripMenuItem2.Text = "Calculate with *"
        '
        'CodeToolStripMenuItem3
        '
        Me.CodeToolStripMenuItem3.Name = "CodeToolStripMenuItem3"
        Me.CodeToolStripMenuItem3.Size = New System.Drawing.Size(162, 22)
        Me.CodeToolStripMenuItem3.Text = "Calculate with +"
        '
        'CodeToolStripMenuItem4
        '
        Me.CodeToolStripMenuItem4.Name = "CodeToolStripMenuItem4"
        Me.CodeToolStripMenuItem4.Size = New System.Drawing.Size(162, 22)
        Me.CodeToolStripMenuItem4.Text = "Calculate with -"
        '
        'CodeToolStripMenuItem5
        '
        Me.CodeToolStripMenuItem5.Name = "CodeToolStripMenuItem5"
        Me.CodeToolStripMenuItem5.Size = New System.Drawing.Size(162, 22)
        Me.CodeToolStripMenuItem5.Text = "Calculate with ="
        '
        'ToolStripMenuItem55
        '
        Me.ToolStripMenuItem55.Name = "ToolStripMenuItem55"
        Me.ToolStripMenuItem55.Size = New System.Drawing.Size(220, 6)
        '
        'ExportToFileToolStripMenuItem
        '
        Me.ExportToFileToolStripMenuItem.Name = "ExportToFileToolStripMenuItem"
        Me.ExportToFileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.ExportToFileToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.ExportToFileToolStripMenuItem.Text = "Export Text to File"
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        Me.ToolStripMenuItem33.Size = New System.Drawing.Size(180, 6)
        '
        'BackgroundToolStripMenuItem
        '
        Me.BackgroundToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenBackgroundImageToolStripMenuItem, Me.BackgroundSettingsToolStripMenuItem, Me.ToolStripMenuItem39, Me.CopyToClipboardToolStripMenuItem, Me.PasteFromClipboardToolStripMenuItem, Me.ToolStripMenuItem79, Me.ClearBackgroundImageToolStripMenuItem, Me.TransparentBackgroundToolStripMenuItem})
        Me.BackgroundToolStripMenuItem.Name = "BackgroundToolStripMenuItem"
        Me.BackgroundToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.BackgroundToolStripMenuItem.Text = "Background"
        '
        'OpenBackgroundImageToolStripMenuItem
        '
        Me.OpenBackgroundImageToolStripMenuItem.Name = "OpenBackgroundImageToolStripMenuItem"
        Me.OpenBackgroundImageToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.OpenBackgroundImageToolStripMenuItem.Text = "Open Image..."
        '
        'BackgroundSettingsToolStripMenuItem
        '
        Me.BackgroundSettingsToolStripMenuItem.Name = "BackgroundSettingsToolStripMenuItem"
        Me.BackgroundSettingsToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.BackgroundSettingsToolStripMenuItem.Text = "Background Settings"
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        Me.ToolStripMenuItem39.Size = New System.Drawing.Size(200, 6)
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.CopyToClipboardToolStripMenuItem.Text = "Copy to Clipboard"
        '
        'PasteFromClipboardToolStripMenuItem
        '
        Me.PasteFromClipboardToolStripMenuItem.Name = "PasteFromClipboardToolStripMenuItem"
        Me.PasteFromClipboardToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.PasteFromClipboardToolStripMenuItem.Text = "Paste from Clipboard"
        '
        'ToolStripMenuItem79
        '
        Me.ToolStripMenuItem79.Name = "ToolStripMenuItem79"
        Me.ToolStripMenuItem79.Size = New System.Drawing.Size(200, 6)
        '
        'ClearBackgroundImageToolStripMenuItem
        '
        Me.ClearBackgroundImageToolStripMenuItem.Name = "ClearBackgroundImageToolStripMenuItem"
        Me.ClearBackgroundImageToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ClearBackgroundImageToolStripMenuItem.Text = "Clear Background"
        '
        'TransparentBackgroundToolStripMenuItem
        '
        Me.TransparentBackgroundToolStripMenuItem.Name = "TransparentBackgroundToolStripMenuItem"
        Me.TransparentBackgroundToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.TransparentBackgroundToolStripMenuItem.Text = "Transparent background"
        '
        'ImageToolStripMenuItem
        '
        Me.ImageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenImageToolStripMenuItem, Me.InsertClipartToolStripMenuItem, Me.InsertBackgroundImageToolStripMenuItem, Me.SaveImageToolStripMenuItem, Me.ToolStripMenuItem63, Me.ScanOptionsToolStripMenuItem, Me.ImportFromScannerToolStripMenuItem, Me.ToolStripMenuItem11, Me.CopyImageToolStripMenuItem, Me.PasteImageToolStripMenuItem, Me.ToolStripMenuItem50, Me.AlignImageToolStripMenuItem, Me.EditImageToolStripMenuItem, Me.ClearImageToolStripMenuItem, Me.ToolStripMenuItem92, Me.CropSelectedArea, Me.RemoveSelectedArea, Me.ToolStripMenuItem54, Me.FullImageMarkToolStripMenuItem, Me.FindShapesArrayToolStripMenuItem, Me.SelectAreaToolStripMenuItem, Me.ToolStripMenuItem77, Me.SaveFrameContentToolStripMenuItem, Me.ToolStripMenuItem60, Me.UsingTransparentToolStripMenuItem, Me.MakeImageTransparentToolStripMenuItem, Me.ToolStripMenuItem59, Me.SetAsDesktopWallpaperToolStripMenuItem})
        Me.ImageToolStripMenuItem.Name = "ImageToolStripMenuItem"
        Me.ImageToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ImageToolStripMenuItem.Text = "Image"
        '
        'OpenImageToolStripMenuItem
        '
        Me.OpenImageToolStripMenuItem.Name = "OpenImageToolStripMenuItem"
        Me.OpenImageToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenImageToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.OpenImageToolStripMenuItem.Text = "Open and Insert Image"
        '
        'InsertClipartToolStripMenuItem
        '
        Me.InsertClipartToolStripMenuItem.Name = "InsertClipartToolStripMenuItem"
        Me.InsertClipartToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.InsertClipartToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.InsertClipartToolStripMenuItem.Text = "Insert Clip Art..."
        '
        'InsertBackgroundImageToolStripMenuItem
        '
        Me.InsertBackgroundImageToolStripMenuItem.Name = "InsertBackgroundImageToolStripMenuItem"
        Me.InsertBackgroundImageToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.InsertBackgroundImageToolStripMenuItem.Text = "Insert Background Image"
        '
        'SaveImageToolStripMenuItem
        '
        Me.SaveImageToolStripMenuItem.Name = "SaveImageToolStripMenuItem"
        Me.SaveImageToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveImageToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.SaveImageToolStripMenuItem.Text = "Save Image As..."
        '
        'ToolStripMenuItem63
        '
        Me.ToolStripMenuItem63.Name = "ToolStripMenuItem63"
        Me.ToolStripMenuItem63.Size = New System.Drawing.Size(236, 6)
        '
        'ScanOptionsToolStripMenuItem
        '
        Me.ScanOptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScanAsDocumentToolStripMenuItem, Me.ScanOutputDirectoryToolStripMenuItem})
        Me.ScanOptionsToolStripMenuItem.Name = "ScanOptionsToolStripMenuItem"
        Me.ScanOptionsToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.ScanOptionsToolStripMenuItem.Text = "Scan Options"
        '
        'ScanAsDocumentToolStripMenuItem
        '
        Me.ScanAsDocumentToolStripMenuItem.Name = "ScanAsDocumentToolStripMenuItem"
        Me.ScanAsDocumentToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ScanAsDocumentToolStripMenuItem.Text = "Scan as document"
        '
        'ScanOutputDirectoryToolStripMenuItem
        '
        Me.ScanOutputDirectoryToolStripMenuItem.Name = "ScanOutputDirectoryToolStripMenuItem"
        Me.ScanOutputDirectoryToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ScanOutputDirectoryToolStripMenuItem.Text = "Select Output Directory"
        '
        'ImportFromScannerToolStripMenuItem
        '
        Me.ImportFromScannerToolStripMenuItem.Name = "ImportFromScannerToolStripMenuItem"
        Me.ImportFromScannerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.ImportFromScannerToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.ImportFromScannerToolStripMenuItem.Text = "Import From Scanner"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(236, 6)
        '
        'CopyImageToolStripMenuItem
        '
        Me.CopyImageToolStripMenuItem.Name = "CopyImageToolStripMenuItem"
        Me.CopyImageToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.CopyImageToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.CopyImageToolStripMenuItem.Text = "Copy to Clipboard"
        '
        'PasteImageToolStripMenuItem
        '
        Me.PasteImageToolStripMenuItem.Name = "PasteImageToolStripMenuItem"
        Me.PasteImageToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.PasteImageToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.PasteImageToolStripMenuItem.Text = "Paste from Clipboard"
        '
        'ToolStripMenuItem50
        '
        Me.ToolStripMenuItem50.Name = "ToolStripMenuItem50"
        Me.ToolStripMenuItem50.Size = New System.Drawing.Size(236, 6)
        '
        'AlignImageToolStripMenuItem
        '
        Me.AlignImageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlaceImageToTheMiddleToolStripMenuItem, Me.PlaceImageToMiddleTopToolStripMenuItem, Me.PlaceImageToMiddleBottomToolStripMenuItem})
        Me.AlignImageToolStripMenuItem.Name = "AlignImageToolStripMenuItem"
        Me.AlignImageToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.AlignImageToolStripMenuItem.Text = "Image Position"
        '
        'PlaceImageToTheMiddleToolStripMenuItem
        '
        Me.PlaceImageToTheMiddleToolStripMenuItem.Name = "PlaceImageToTheMiddleToolStripMenuItem"
        Me.PlaceImageToTheMiddleToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.PlaceImageToTheMiddleToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.PlaceImageToTheMiddleToolStripMenuItem.Text = "In the middle of the page"
        '
        'PlaceImageToMiddleTopToolStripMenuItem
        '
        Me.PlaceImageToMiddleTopToolStripMenuItem.Name = "PlaceImageToMiddleTopToolStripMenuItem"
        Me.PlaceImageToMiddleTopToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.PlaceImageToMiddleTopToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.PlaceImageToMiddleTopToolStripMenuItem.Text = "At the Top of Page"
        '
        'PlaceImageToMiddleBottomToolStripMenuItem
        '
        Me.PlaceImageToMiddleBottomToolStripMenuItem.Name = "PlaceImageToMiddleBottomToolStripMenuItem"
        Me.PlaceImageToMiddleBottomToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.PlaceImageToMiddleBottomToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.PlaceImageToMiddleBottomToolStripMenuItem.Text = "In bottom of the page"
        '
        'EditImageToolStripMenuItem
        '
        Me.EditImageToolStripMenuItem.Name = "EditImageToolStripMenuItem"
        Me.EditImageToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.EditImageToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.EditImageToolStripMenuItem.Text = "Edit Image..."
        '
        'ClearImageToolStripMenuItem
        '
        Me.ClearImageToolStripMenuItem.Name = "ClearImageToolStripMenuItem"
        Me.ClearImageToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ClearImageToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.ClearImageToolStripMenuItem.Text = "Remove Image"
        '
        'ToolStripMenuItem92
        '
        Me.ToolStripMenuItem92.Name = "ToolStripMenuItem92"
        Me.ToolStripMenuItem92.Size = New System.Drawing.Size(236, 6)
        '
        'CropSelectedArea
        '
        Me.CropSelectedArea.Name = "CropSelectedArea"
        Me.CropSelectedArea.Size = New System.Drawing.Size(239, 22)
        Me.CropSelectedArea.Text = "Crop Selected Area"
        '
        'RemoveSelectedArea
        '
        Me.RemoveSelectedArea.Name = "RemoveSelectedArea"
        Me.RemoveSelectedArea.Size = New System.Drawing.Size(239, 22)
        Me.RemoveSelectedArea.Text = "Remove Selected Area"
        '
        'ToolStripMenuItem54
        '
        Me.ToolStripMenuItem54.Name = "ToolStripMenuItem54"
        Me.ToolStripMenuItem54.Size = New System.Drawing.Size(236, 6)
        '
        'FullImageMarkToolStripMenuItem
        '
        Me.FullImageMarkToolStripMenuItem.Name = "FullImageMarkToolStripMenuItem"
        Me.FullImageMarkToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.FullImageMarkToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.FullImageMarkToolStripMenuItem.Text = "Select All on Paper"
        '
        'FindShapesArrayToolStripMenuItem
        '
        Me.FindShapesArrayToolStripMenuItem.Name = "FindShapesArrayToolStripMenuItem"
        Me.FindShapesArrayToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.FindShapesArrayToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.FindShapesArrayToolStripMenuItem.Text = "Select Shapes Area..."
        '
        'SelectAreaToolStripMenuItem
        '
        Me.SelectAreaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectSingleAreaToolStripMenuItem, Me.SelectLinksAreaToolStripMenuItem})
        Me.SelectAreaToolStripMenuItem.Name = "SelectAreaToolStripMenuItem"
        Me.SelectAreaToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.SelectAreaToolStripMenuItem.Text = "Select Area"
        '
        'SelectSingleAreaToolStripMenuItem
        '
        Me.SelectSingleAreaToolStripMenuItem.Name = "SelectSingleAreaToolStripMenuItem"
        Me.SelectSingleAreaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F10), System.Windows.Forms.Keys)
        Me.SelectSingleAreaToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.SelectSingleAreaToolStripMenuItem.Text = "Select Single Area"
        '
        'SelectLinksAreaToolStripMenuItem
        '
        Me.SelectLinksAreaToolStripMenuItem.Name = "SelectLinksAreaToolStripMenuItem"
        Me.SelectLinksAreaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.SelectLinksAreaToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.SelectLinksAreaToolStripMenuItem.Text = "Select Links Area"
        '
        'ToolStripMenuItem77
        '
        Me.ToolStripMenuItem77.Name = "ToolStripMenuItem77"
        Me.ToolStripMenuItem77.Size = New System.Drawing.Size(236, 6)
        '
        'SaveFrameContentToolStripMenuItem
        '
        Me.SaveFrameContentToolStripMenuItem.Name = "SaveFrameContentToolStripMenuItem"
        Me.SaveFrameContentToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.SaveFrameContentToolStripMenuItem.Text = "Save Frame Content"
        '
        'ToolStripMenuItem60
        '
        Me.ToolStripMenuItem60.Name = "ToolStripMenuItem60"
        Me.ToolStripMenuItem60.Size = New System.Drawing.Size(236, 6)
        '
        'UsingTransparentToolStripMenuItem
        '
        Me.UsingTransparentToolStripMenuItem.Name = "UsingTransparentToolStripMenuItem"
        Me.UsingTransparentToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.UsingTransparentToolStripMenuItem.Text = "Allow Transparent"
        '
        'MakeImageTransparentToolStripMenuItem
        '
        Me.MakeImageTransparentToolStripMenuItem.Name = "MakeImageTransparentToolStripMenuItem"
        Me.MakeImageTransparentToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.MakeImageTransparentToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.MakeImageTransparentToolStripMenuItem.Text = "Make Transparent..."
        '
        'ToolStripMenuItem59
        '
        Me.ToolStripMenuItem59.Name = "ToolStripMenuItem59"
        Me.ToolStripMenuItem59.Size = New System.Drawing.Size(236, 6)
        '
        'SetAsDesktopWallpaperToolStripMenuItem
        '
        Me.SetAsDesktopWallpaperToolStripMenuItem.Name = "SetAsDesktopWallpaperToolStripMenuItem"
        Me.SetAsDesktopWallpaperToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.SetAsDesktopWallpaperToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.SetAsDesktopWallpaperToolStripMenuItem.Text = "As Desktop Background"
        '
        'TextureToolStripMenuItem
        '
        Me.TextureToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenTextureToolStripMenuItem, Me.InsertTextureImageToolStripMenuItem, Me.SaveImageAsToolStripMenuItem, Me.ToolStripMenuItem49, Me.CopyTextureToolStripMenuItem, Me.PasteTextureToolStripMenuItem, Me.ToolStripMenuItem51, Me.EditImageToolStripMenuItem1, Me.ClearTextureToolStripMenuItem})
        Me.TextureToolStripMenuItem.Name = "TextureToolStripMenuItem"
        Me.TextureToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.TextureToolStripMenuItem.Text = "Texture"
        '
        'OpenTextureToolStripMenuItem
        '
        Me.OpenTextureToolStripMenuItem.Name = "OpenTextureToolStripMenuItem"
        Me.OpenTextureToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.OpenTextureToolStripMenuItem.Text = "Open Texture file..."
        '
        'InsertTextureImageToolStripMenuItem
        '
        Me.InsertTextureImageToolStripMenuItem.Name = "InsertTextureImageToolStripMenuItem"
        Me.InsertTextureImageToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.InsertTextureImageToolStripMenuItem.Text = "Insert Image from file"
        '
        'SaveImageAsToolStripMenuItem
        '
        Me.SaveImageAsToolStripMenuItem.Name = "SaveImageAsToolStripMenuItem"
        Me.SaveImageAsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.SaveImageAsToolStripMenuItem.Text = "Save Image As..."
        '
        'ToolStripMenuItem49
        '
        Me.ToolStripMenuItem49.Name = "ToolStripMenuItem49"
        Me.ToolStripMenuItem49.Size = New System.Drawing.Size(184, 6)
        '
        'CopyTextureToolStripMenuItem
        '
        Me.CopyTextureToolStripMenuItem.Name = "CopyTextureToolStripMenuItem"
        Me.CopyTextureToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.CopyTextureToolStripMenuItem.Text = "Copy to Clipboard"
        '
        'PasteTextureToolStripMenuItem
        '
        Me.PasteTextureToolStripMenuItem.Name = "PasteTextureToolStripMenuItem"
        Me.PasteTextureToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.PasteTextureToolStripMenuItem.Text = "Paste from Clipboard"
        '
        'ToolStripMenuItem51
        '
        Me.ToolStripMenuItem51.Name = "ToolStripMenuItem51"
        Me.ToolStripMenuItem51.Size = New System.Drawing.Size(184, 6)
        '
        'EditImageToolStripMenuItem1
        '
        Me.EditImageToolStripMenuItem1.Name = "EditImageToolStripMenuItem1"
        Me.EditImageToolStripMenuItem1.Size = New System.Drawing.Size(187, 22)
        Me.EditImageToolStripMenuItem1.Text = "Edit Image"
        '
        'ClearTextureToolStripMenuItem
        '
        Me.ClearTextureToolStripMenuItem.Name = "ClearTextureToolStripMenuItem"
        Me.ClearTextureToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ClearTextureToolStripMenuItem.Text = "Clear Texture..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(180, 6)
        '
        'ShapePositionToolStripMenuItem
        '
        Me.ShapePositionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FullStretchToolStripMenuItem, Me.ToolStripMenuItem74, Me.LeftMarginToolStripMenuItem, Me.RightMarginToolStripMenuItem, Me.ToolStripMenuItem75, Me.MidMarginToolStripMenuItem})
        Me.ShapePositionToolStripMenuItem.Name = "ShapePositionToolStripMenuItem"
        Me.ShapePositionToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ShapePositionToolStripMenuItem.Text = "Shape Position"
        '
        'FullStretchToolStripMenuItem
        '
        Me.FullStretchToolStripMenuItem.Name = "FullStretchToolStripMenuItem"
        Me.FullStretchToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.FullStretchToolStripMenuItem.Text = "Full Stretch"
        '
        'ToolStripMenuItem74
        '
        Me.ToolStripMenuItem74.Name = "ToolStripMenuItem74"
        Me.ToolStripMenuItem74.Size = New System.Drawing.Size(140, 6)
        '
        'LeftMarginToolStripMenuItem
        '
        Me.LeftMarginToolStripMenuItem.Name = "LeftMarginToolStripMenuItem"
        Me.LeftMarginToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.LeftMarginToolStripMenuItem.Text = "Left Margin"
        '
        'RightMarginToolStripMenuItem
        '
        Me.RightMarginToolStripMenuItem.Name = "RightMarginToolStripMenuItem"
        Me.RightMarginToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.RightMarginToolStripMenuItem.Text = "Right Margin"
        '
        'ToolStripMenuItem75
        '
        Me.ToolStripMenuItem75.Name = "ToolStripMenuItem75"
        Me.ToolStripMenuItem75.Size = New System.Drawing.Size(140, 6)
        '
        'MidMarginToolStripMenuItem
        '
        Me.MidMarginToolStripMenuItem.Name = "MidMarginToolStripMenuItem"
        Me.MidMarginToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.MidMarginToolStripMenuItem.Text = "Mid Margin"
        '
        'ShapeAlignToolStripMenuItem
        '
        Me.ShapeAlignToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlignToTopToolStripMenuItem, Me.AlignToRightToolStripMenuItem, Me.ToolStripMenuItem22, Me.AlignToBottomToolStripMenuItem, Me.AlignToLeftToolStripMenuItem, Me.ToolStripMenuItem58, Me.AlignToFillToolStripMenuItem})
        Me.ShapeAlignToolStripMenuItem.Name = "ShapeAlignToolStripMenuItem"
        Me.ShapeAlignToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ShapeAlignToolStripMenuItem.Text = "Docking Position"
        '
        'AlignToTopToolStripMenuItem
        '
        Me.AlignToTopToolStripMenuItem.Name = "AlignToTopToolStripMenuItem"
        Me.AlignToTopToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.AlignToTopToolStripMenuItem.Text = "Align to Top"
        '
        'AlignToRightToolStripMenuItem
        '
        Me.AlignToRightToolStripMenuItem.Name = "AlignToRightToolStripMenuItem"
        Me.AlignToRightToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.AlignToRightToolStripMenuItem.Text = "Align to Right"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(156, 6)
        '
        'AlignToBottomToolStripMenuItem
        '
        Me.AlignToBottomToolStripMenuItem.Name = "AlignToBottomToolStripMenuItem"
        Me.AlignToBottomToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.AlignToBottomToolStripMenuItem.Text = "Align to Bottom"
        '
        'AlignToLeftToolStripMenuItem
        '
        Me.AlignToLeftToolStripMenuItem.Name = "AlignToLeftToolStripMenuItem"
        Me.AlignToLeftToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.AlignToLeftToolStripMenuItem.Text = "Align to Left"
        '
        'ToolStripMenuItem58
        '
        Me.ToolStripMenuItem58.Name = "ToolStripMenuItem58"
        Me.ToolStripMenuItem58.Size = New System.Drawing.Size(156, 6)
        '
        'AlignToFillToolStripMenuItem
        '
        Me.AlignToFillToolStripMenuItem.Name = "AlignToFillToolStripMenuItem"
        Me.AlignToFillToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.AlignToFillToolStripMenuItem.Text = "Align to Fill"
        '
        'MultipleResizeToolStripMenuItem
        '
        Me.MultipleResizeToolStripMenuItem.Name = "MultipleResizeToolStripMenuItem"
        Me.MultipleResizeToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.MultipleResizeToolStripMenuItem.Text = "Multiple Resize"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(180, 6)
        '
        'SquareRatioToolStripMenuItem
        '
        Me.SquareRatioToolStripMenuItem.Name = "SquareRatioToolStripMenuItem"
        Me.SquareRatioToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.SquareRatioToolStripMenuItem.Text = "Square Ratio"
        '
        'SquareShapeToolStripMenuItem
        '
        Me.SquareShapeToolStripMenuItem.Name = "SquareShapeToolStripMenuItem"
        Me.SquareShapeToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.SquareShapeToolStripMenuItem.Text = "Square Shape"
        '
        'ZorderToolStripMenuItem
        '
        Me.ZorderToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SendToBackToolStripMenuItem, Me.SendBackwardToolStripMenuItem, Me.ToolStripMenuItem32, Me.BringToFrontToolStripMenuItem, Me.SendForwardToolStripMenuItem})
        Me.ZorderToolStripMenuItem.Name = "ZorderToolStripMenuItem"
        Me.ZorderToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ZorderToolStripMenuItem.Text = "&Z-order"
        '
        'SendToBackToolStripMenuItem
        '
        Me.SendToBackToolStripMenuItem.Name = "SendToBackToolStripMenuItem"
        Me.SendToBackToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.SendToBackToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SendToBackToolStripMenuItem.Text = "Send To Back"
        '
        'SendBackwardToolStripMenuItem
        '
        Me.SendBackwardToolStripMenuItem.Name = "SendBackwardToolStripMenuItem"
        Me.SendBackwardToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.SendBackwardToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SendBackwardToolStripMenuItem.Text = "Send Backward"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Size = New System.Drawing.Size(197, 6)
        '
        'BringToFrontToolStripMenuItem
        '
        Me.BringToFrontToolStripMenuItem.Name = "BringToFrontToolStripMenuItem"
        Me.BringToFrontToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.BringToFrontToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.BringToFrontToolStripMenuItem.Text = "Bring To Front"
        '
        'SendForwardToolStripMenuItem
        '
        Me.SendForwardToolStripMenuItem.Name = "SendForwardToolStripMenuItem"
        Me.SendForwardToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.SendForwardToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SendForwardToolStripMenuItem.Text = "Send Forward"
        '
        'LinksToolStripMenuItem
        '
        Me.LinksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyLinksToolStripMenuItem, Me.PasteLinksToolStripMenuItem, Me.ToolStripMenuItem3, Me.SendLinksToBackToolStripMenuItem, Me.BringLinksToFrontToolStripMenuItem, Me.ToolStripMenuItem88, Me.LinkShapesToolStripMenuItem, Me.UnlinkShapesToolStripMenuItem, Me.ToolStripMenuItem31, Me.MarkLinksToolStripMenuItem, Me.DeleteAllLinksToolStripMenuItem, Me.ToolStripMenuItem12, Me.SelectLinksAreaToolStripMenuItem1})
        Me.LinksToolStripMenuItem.Name = "LinksToolStripMenuItem"
        Me.LinksToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.LinksToolStripMenuItem.Text = "Link System"
        '
        'CopyLinksToolStripMenuItem
        '
        Me.CopyLinksToolStripMenuItem.Name = "CopyLinksToolStripMenuItem"
        Me.CopyLinksToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyLinksToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.CopyLinksToolStripMenuItem.Text = "Copy Links"
        '
        'PasteLinksToolStripMenuItem
        '
        Me.PasteLinksToolStripMenuItem.Name = "PasteLinksToolStripMenuItem"
        Me.PasteLinksToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteLinksToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.PasteLinksToolStripMenuItem.Text = "Paste Links..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(216, 6)
        '
        'SendLinksToBackToolStripMenuItem
        '
        Me.SendLinksToBackToolStripMenuItem.Name = "SendLinksToBackToolStripMenuItem"
        Me.SendLinksToBackToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.SendLinksToBackToolStripMenuItem.Text = "Send To Back"
        '
        'BringLinksToFrontToolStripMenuItem
        '
        Me.BringLinksToFrontToolStripMenuItem.Name = "BringLinksToFrontToolStripMenuItem"
        Me.BringLinksToFrontToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.BringLinksToFrontToolStripMenuItem.Text = "Bring To Front"
        '
        'ToolStripMenuItem88
        '
        Me.ToolStripMenuItem88.Name = "ToolStripMenuItem88"
        Me.ToolStripMenuItem88.Size = New System.Drawing.Size(216, 6)
        '
        'LinkShapesToolStripMenuItem
        '
        Me.LinkShapesToolStripMenuItem.Name = "LinkShapesToolStripMenuItem"
        Me.LinkShapesToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.LinkShapesToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.LinkShapesToolStripMenuItem.Text = "Link Shapes"
        '
        'UnlinkShapesToolStripMenuItem
        '
        Me.UnlinkShapesToolStripMenuItem.Name = "UnlinkShapesToolStripMenuItem"
        Me.UnlinkShapesToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.UnlinkShapesToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.UnlinkShapesToolStripMenuItem.Text = "Unlink Shapes"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(216, 6)
        '
        'MarkLinksToolStripMenuItem
        '
        Me.MarkLinksToolStripMenuItem.Name = "MarkLinksToolStripMenuItem"
        Me.MarkLinksToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.MarkLinksToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.MarkLinksToolStripMenuItem.Text = "Select all..."
        '
        'DeleteAllLinksToolStripMenuItem
        '
        Me.DeleteAllLinksToolStripMenuItem.Name = "DeleteAllLinksToolStripMenuItem"
        Me.DeleteAllLinksToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DeleteAllLinksToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.DeleteAllLinksToolStripMenuItem.Text = "Delete All Links"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(216, 6)
        '
        'SelectLinksAreaToolStripMenuItem1
        '
        Me.SelectLinksAreaToolStripMenuItem1.Name = "SelectLinksAreaToolStripMenuItem1"
        Me.SelectLinksAreaToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.SelectLinksAreaToolStripMenuItem1.Size = New System.Drawing.Size(219, 22)
        Me.SelectLinksAreaToolStripMenuItem1.Text = "Select Links Area"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(180, 6)
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.UndoToolStripMenuItem.Text = "Undo"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(180, 6)
        '
        'GridToolStripMenuItem
        '
        Me.GridToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowGridToolStripMenuItem, Me.ToolStripMenuItem27, Me.AlignmentToGridToolStripMenuItem, Me.ToolStripMenuItem28, Me.AlignmentAllToGridToolStripMenuItem, Me.AlignmentSelectedToGridToolStripMenuItem, Me.ToolStripMenuItem29, Me.AlignmentAutoSelectedToolStripMenuItem, Me.ToolStripMenuItem73, Me.AlignmentOnlyXaxisToolStripMenuItem, Me.AlignmentOnlyYaxisToolStripMenuItem})
        Me.GridToolStripMenuItem.Name = "GridToolStripMenuItem"
        Me.GridToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.GridToolStripMenuItem.Text = "Grid"
        '
        'ShowGridToolStripMenuItem
        '
        Me.ShowGridToolStripMenuItem.Name = "ShowGridToolStripMenuItem"
        Me.ShowGridToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.ShowGridToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.ShowGridToolStripMenuItem.Text = "Show Grid"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(230, 6)
        '
        'AlignmentToGridToolStripMenuItem
        '
        Me.AlignmentToGridToolStripMenuItem.Name = "AlignmentToGridToolStripMenuItem"
        Me.AlignmentToGridToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.AlignmentToGridToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.AlignmentToGridToolStripMenuItem.Text = "Alignment to Grid"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(230, 6)
        '
        'AlignmentAllToGridToolStripMenuItem
        '
        Me.AlignmentAllToGridToolStripMenuItem.Name = "AlignmentAllToGridToolStripMenuItem"
        Me.AlignmentAllToGridToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.AlignmentAllToGridToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.AlignmentAllToGridToolStripMenuItem.Text = "Alignment all to Grid"
        '
        'AlignmentSelectedToGridToolStripMenuItem
        '
        Me.AlignmentSelectedToGridToolStripMenuItem.Name = "AlignmentSelectedToGridToolStripMenuItem"
        Me.AlignmentSelectedToGridToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.AlignmentSelectedToGridToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.AlignmentSelectedToGridToolStripMenuItem.Text = "Alignment Selected..."
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(230, 6)
        '
        'AlignmentAutoSelectedToolStripMenuItem
        '
        Me.AlignmentAutoSelectedToolStripMenuItem.Name = "AlignmentAutoSelectedToolStripMenuItem"
        Me.AlignmentAutoSelectedToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.AlignmentAutoSelectedToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.AlignmentAutoSelectedToolStripMenuItem.Text = "Auto Arrange to Grid"
        '
        'ToolStripMenuItem73
        '
        Me.ToolStripMenuItem73.Name = "ToolStripMenuItem73"
        Me.ToolStripMenuItem73.Size = New System.Drawing.Size(230, 6)
        '
        'AlignmentOnlyXaxisToolStripMenuItem
        '
        Me.AlignmentOnlyXaxisToolStripMenuItem.Name = "AlignmentOnlyXaxisToolStripMenuItem"
        Me.AlignmentOnlyXaxisToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.AlignmentOnlyXaxisToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.AlignmentOnlyXaxisToolStripMenuItem.Text = "Alignment Only x-axis"
        '
        'AlignmentOnlyYaxisToolStripMenuItem
        '
        Me.AlignmentOnlyYaxisToolStripMenuItem.Name = "AlignmentOnlyYaxisToolStripMenuItem"
        Me.AlignmentOnlyYaxisToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.AlignmentOnlyYaxisToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.AlignmentOnlyYaxisToolStripMenuItem.Text = "Alignment Only y-axis"
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MoreColorsToolStripMenuItem, Me.RawShapesToolStripMenuItem, Me.ImageToolboxToolStripMenuItem, Me.ColorToolboxToolStripMenuItem})
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ShowToolStripMenuItem.Text = "Show"
        '
        'MoreColorsToolStripMenuItem
        '
        Me.MoreColorsToolStripMenuItem.Checked = True
        Me.MoreColorsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MoreColorsToolStripMenuItem.Name = "MoreColorsToolStripMenuItem"
        Me.MoreColorsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.MoreColorsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.MoreColorsToolStripMenuItem.Text = "More Colors"
        '
        'RawShapesToolStripMenuItem
        '
        Me.RawShapesToolStripMenuItem.Checked = True
        Me.RawShapesToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RawShapesToolStripMenuItem.Name = "RawShapesToolStripMenuItem"
        Me.RawShapesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RawShapesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RawShapesToolStripMenuItem.Text = "Raw Shapes"
        '
        'ImageToolboxToolStripMenuItem
        '
        Me.ImageToolboxToolStripMenuItem.Checked = True
        Me.ImageToolboxToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ImageToolboxToolStripMenuItem.Name = "ImageToolboxToolStripMenuItem"
        Me.ImageToolboxToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ImageToolboxToolStripMenuItem.Text = "Image Toolbox"
        '
        'ColorToolboxToolStripMenuItem
        '
        Me.ColorToolboxToolStripMenuItem.Name = "ColorToolboxToolStripMenuItem"
        Me.ColorToolboxToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ColorToolboxToolStripMenuItem.Text = "Color Toolbox"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(180, 6)
        '
        'MarkAllToolStripMenuItem
        '
        Me.MarkAllToolStripMenuItem.Name = "MarkAllToolStripMenuItem"
        Me.MarkAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.MarkAllToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.MarkAllToolStripMenuItem.Text = "Select all"
        '
        'DeselectToolStripMenuItem
        '
        Me.DeselectToolStripMenuItem.Name = "DeselectToolStripMenuItem"
        Me.DeselectToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.DeselectToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.DeselectToolStripMenuItem.Text = "&Deselect..."
        '
        'PPZO
        '
        Me.PPZO.BackColor = System.Drawing.Color.White
        Me.PPZO.ContextMenuStrip = Me.CMZO
        Me.PPZO.Dock = System.Windows.Forms.DockStyle.Top
        Me.PPZO.Location = New System.Drawing.Point(0, 0)
        Me.PPZO.Name = "PPZO"
        Me.PPZO.Size = New System.Drawing.Size(90, 24)
        Me.PPZO.TabIndex = 2693
        Me.PPZO.TabStop = False
        '
        'CMZO
        '
        Me.CMZO.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMZO.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Zoom100ToolStripMenuItem, Me.Zoom200ToolStripMenuItem, Me.Zoom300ToolStripMenuItem})
        Me.CMZO.Name = "CMRF"
        Me.CMZO.ShowCheckMargin = True
        Me.CMZO.ShowImageMargin = False
        Me.CMZO.Size = New System.Drawing.Size(125, 70)
        '
        'Zoom100ToolStripMenuItem
        '
        Me.Zoom100ToolStripMenuItem.Name = "Zoom100ToolStripMenuItem"
        Me.Zoom100ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.Zoom100ToolStripMenuItem.Text = "Zoom 1:1"
        '
        'Zoom200ToolStripMenuItem
        '
        Me.Zoom200ToolStripMenuItem.Checked = True
        Me.Zoom200ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Zoom200ToolStripMenuItem.Name = "Zoom200ToolStripMenuItem"
        Me.Zoom200ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.Zoom200ToolStripMenuItem.Text = "Zoom 1:2"
        '
        'Zoom300ToolStripMenuItem
        '
        Me.Zoom300ToolStripMenuItem.Name = "Zoom300ToolStripMenuItem"
        Me.Zoom300ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.Zoom300ToolStripMenuItem.Text = "Zoom 1:3"
        '
        'PNCL
        '
        Me.PNCL.BackColor = System.Drawing.Color.White
        Me.PNCL.Controls.Add(Me.PTC08)
        Me.PNCL.Controls.Add(Me.PTC07)
        Me.PNCL.Controls.Add(Me.PTC06)
        Me.PNCL.Controls.Add(Me.PTC05)
        Me.PNCL.Controls.Add(Me.PTC04)
        Me.PNCL.Controls.Add(Me.PTC03)
        Me.PNCL.Controls.Add(Me.PTC02)
        Me.PNCL.Controls.Add(Me.PTC01)
        Me.PNCL.Controls.Add(Me.PPCL)
        Me.PNCL.Location = New System.Drawing.Point(594, 168)
        Me.PNCL.Name = "PNCL"
        Me.PNCL.Size = New System.Drawing.Size(52, 126)
        Me.PNCL.TabIndex = 2740
        Me.PNCL.Visible = False
        '
        'PTC08
        '
        Me.PTC08.BackColor = System.Drawing.Color.White
        Me.PTC08.Location = New System.Drawing.Point(30, 102)
        Me.PTC08.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTC08.Name = "PTC08"
        Me.PTC08.Size = New System.Drawing.Size(16, 16)
        Me.PTC08.TabIndex = 2718
        Me.PTC08.TabStop = False
        '
        'PTC07
        '
        Me.PTC07.BackColor = System.Drawing.Color.White
        Me.PTC07.Location = New System.Drawing.Point(6, 102)
        Me.PTC07.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTC07.Name = "PTC07"
        Me.PTC07.Size = New System.Drawing.Size(16, 16)
        Me.PTC07.TabIndex = 2717
        Me.PTC07.TabStop = False
        '
        'PTC06
        '
        Me.PTC06.BackColor = System.Drawing.Color.White
        Me.PTC06.Location = New System.Drawing.Point(30, 78)
        Me.PTC06.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTC06.Name = "PTC06"
        Me.PTC06.Size = New System.Drawing.Size(16, 16)
        Me.PTC06.TabIndex = 2716
        Me.PTC06.TabStop = False
        '
        'PTC05
        '
        Me.PTC05.BackColor = System.Drawing.Color.White
        Me.PTC05.Location = New System.Drawing.Point(6, 78)
        Me.PTC05.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTC05.Name = "PTC05"
        Me.PTC05.Size = New System.Drawing.Size(16, 16)
        Me.PTC05.TabIndex = 2715
        Me.PTC05.TabStop = False
        '
        'PTC04
        '
        Me.PTC04.BackColor = System.Drawing.Color.White
        Me.PTC04.Location = New System.Drawing.Point(30, 54)
        Me.PTC04.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTC04.Name = "PTC04"
        Me.PTC04.Size = New System.Drawing.Size(16, 16)
        Me.PTC04.TabIndex = 2714
        Me.PTC04.TabStop = False
        '
        'PTC03
        '
        Me.PTC03.BackColor = System.Drawing.Color.White
        Me.PTC03.Location = New System.Drawing.Point(6, 54)
        Me.PTC03.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTC03.Name = "PTC03"
        Me.PTC03.Size = New System.Drawing.Size(16, 16)
        Me.PTC03.TabIndex = 2713
        Me.PTC03.TabStop = False
        '
        'PTC02
        '
        Me.PTC02.BackColor = System.Drawing.Color.White
        Me.PTC02.Location = New System.Drawing.Point(30, 30)
        Me.PTC02.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTC02.Name = "PTC02"
        Me.PTC02.Size = New System.Drawing.Size(16, 16)
        Me.PTC02.TabIndex = 2712
        Me.PTC02.TabStop = False
        '
        'PTC01
        '
        Me.PTC01.BackColor = System.Drawing.Color.White
        Me.PTC01.Location = New System.Drawing.Point(6, 30)
        Me.PTC01.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTC01.Name = "PTC01"
        Me.PTC01.Size = New System.Drawing.Size(16, 16)
        Me.PTC01.TabIndex = 2711
        Me.PTC01.TabStop = False
        '
        'PPCL
        '
        Me.PPCL.BackColor = System.Drawing.Color.White
        Me.PPCL.Dock = System.Windows.Forms.DockStyle.Top
        Me.PPCL.Location = New System.Drawing.Point(0, 0)
        Me.PPCL.Name = "PPCL"
        Me.PPCL.Size = New System.Drawing.Size(52, 24)
        Me.PPCL.TabIndex = 2693
        Me.PPCL.TabStop = False
        '
        'PNIM
        '
        Me.PNIM.BackColor = System.Drawing.Color.White
        Me.PNIM.Controls.Add(Me.PTI10)
        Me.PNIM.Controls.Add(Me.PTI09)
        Me.PNIM.Controls.Add(Me.PTI08)
        Me.PNIM.Controls.Add(Me.PTI07)
        Me.PNIM.Controls.Add(Me.PTI06)
        Me.PNIM.Controls.Add(Me.PTI05)
        Me.PNIM.Controls.Add(Me.PTI04)
        Me.PNIM.Controls.Add(Me.PTI03)
        Me.PNIM.Controls.Add(Me.PTI02)
        Me.PNIM.Controls.Add(Me.PTI01)
        Me.PNIM.Controls.Add(Me.PPIM)
        Me.PNIM.Location = New System.Drawing.Point(594, 6)
        Me.PNIM.Name = "PNIM"
        Me.PNIM.Size = New System.Drawing.Size(52, 150)
        Me.PNIM.TabIndex = 2739
        '
        'PTI10
        '
        Me.PTI10.BackColor = System.Drawing.Color.White
        Me.PTI10.Location = New System.Drawing.Point(30, 126)
        Me.PTI10.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTI10.Name = "PTI10"
        Me.PTI10.Size = New System.Drawing.Size(16, 16)
        Me.PTI10.TabIndex = 2720
        Me.PTI10.TabStop = False
        '
        'PTI09
        '
        Me.PTI09.BackColor = System.Drawing.Color.White
        Me.PTI09.Location = New System.Drawing.Point(6, 126)
        Me.PTI09.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTI09.Name = "PTI09"
        Me.PTI09.Size = New System.Drawing.Size(16, 16)
        Me.PTI09.TabIndex = 2719
        Me.PTI09.TabStop = False
        '
        'PTI08
        '
        Me.PTI08.BackColor = System.Drawing.Color.White
        Me.PTI08.Location = New System.Drawing.Point(30, 102)
        Me.PTI08.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTI08.Name = "PTI08"
        Me.PTI08.Size = New System.Drawing.Size(16, 16)
        Me.PTI08.TabIndex = 2718
        Me.PTI08.TabStop = False
        '
        'PTI07
        '
        Me.PTI07.BackColor = System.Drawing.Color.White
        Me.PTI07.Location = New System.Drawing.Point(6, 102)
        Me.PTI07.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTI07.Name = "PTI07"
        Me.PTI07.Size = New System.Drawing.Size(16, 16)
        Me.PTI07.TabIndex = 2717
        Me.PTI07.TabStop = False
        '
        'PTI06
        '
        Me.PTI06.BackColor = System.Drawing.Color.White
        Me.PTI06.Location = New System.Drawing.Point(30, 78)
        Me.PTI06.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTI06.Name = "PTI06"
        Me.PTI06.Size = New System.Drawing.Size(16, 16)
        Me.PTI06.TabIndex = 2716
        Me.PTI06.TabStop = False
        '
        'PTI05
        '
        Me.PTI05.BackColor = System.Drawing.Color.White
        Me.PTI05.Location = New System.Drawing.Point(6, 78)
        Me.PTI05.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTI05.Name = "PTI05"
        Me.PTI05.Size = New System.Drawing.Size(16, 16)
        Me.PTI05.TabIndex = 2715
        Me.PTI05.TabStop = False
        '
        'PTI04
        '
        Me.PTI04.BackColor = System.Drawing.Color.White
        Me.PTI04.Location = New System.Drawing.Point(30, 54)
        Me.PTI04.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTI04.Name = "PTI04"
        Me.PTI04.Size = New System.Drawing.Size(16, 16)
        Me.PTI04.TabIndex = 2714
        Me.PTI04.TabStop = False
        '
        'PTI03
        '
        Me.PTI03.BackColor = System.Drawing.Color.White
        Me.PTI03.Location = New System.Drawing.Point(6, 54)
        Me.PTI03.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTI03.Name = "PTI03"
        Me.PTI03.Size = New System.Drawing.Size(16, 16)
        Me.PTI03.TabIndex = 2713
        Me.PTI03.TabStop = False
        '
        'PTI02
        '
        Me.PTI02.BackColor = System.Drawing.Color.White
        Me.PTI02.Location = New System.Drawing.Point(30, 30)
        Me.PTI02.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTI02.Name = "PTI02"
        Me.PTI02.Size = New System.Drawing.Size(16, 16)
        Me.PTI02.TabIndex = 2712
        Me.PTI02.TabStop = False
        '
        'PTI01
        '
        Me.PTI01.BackColor = System.Drawing.Color.White
        Me.PTI01.Location = New System.Drawing.Point(6, 30)
        Me.PTI01.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTI01.Name = "PTI01"
        Me.PTI01.Size = New System.Drawing.Size(16, 16)
        Me.PTI01.TabIndex = 2711
        Me.PTI01.TabStop = False
        '
        'PPIM
        '
        Me.PPIM.BackColor = System.Drawing.Color.White
        Me.PPIM.Dock = System.Windows.Forms.DockStyle.Top
        Me.PPIM.Location = New System.Drawing.Point(0, 0)
        Me.PPIM.Name = "PPIM"
        Me.PPIM.Size = New System.Drawing.Size(52, 24)
        Me.PPIM.TabIndex = 2693
        Me.PPIM.TabStop = False
        '
        'pHOLD
        '
        Me.pHOLD.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pHOLD.Controls.Add(Me.pDRAW)
        Me.pHOLD.Location = New System.Drawing.Point(6, 6)
        Me.pHOLD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pHOLD.Name = "pHOLD"
        Me.pHOLD.Size = New System.Drawing.Size(432, 324)
        Me.pHOLD.TabIndex = 2
        '
        'pDRAW
        '
        Me.pDRAW.BackColor = System.Drawing.Color.White
        Me.pDRAW.Location = New System.Drawing.Point(6, 6)
        Me.pDRAW.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pDRAW.Name = "pDRAW"
        Me.pDRAW.Size = New System.Drawing.Size(414, 306)
        Me.pDRAW.TabIndex = 1
        Me.pDRAW.TabStop = False
        '
        'PNSD
        '
        Me.PNSD.BackColor = System.Drawing.Color.White
        Me.PNSD.Controls.Add(Me.PPSD)
        Me.PNSD.Controls.Add(Me.UShape1)
        Me.PNSD.Location = New System.Drawing.Point(6, 336)
        Me.PNSD.Name = "PNSD"
        Me.PNSD.Size = New System.Drawing.Size(90, 90)
        Me.PNSD.TabIndex = 2705
        '
        'PPSD
        '
        Me.PPSD.BackColor = System.Drawing.Color.White
        Me.PPSD.Dock = System.Windows.Forms.DockStyle.Top
        Me.PPSD.Location = New System.Drawing.Point(0, 0)
        Me.PPSD.Name = "PPSD"
        Me.PPSD.Size = New System.Drawing.Size(90, 24)
        Me.PPSD.TabIndex = 2693
        Me.PPSD.TabStop = False
        '
        'UShape1
        '
        Me.UShape1.BackColor = System.Drawing.Color.White
        Me.UShape1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UShape1.Location = New System.Drawing.Point(6, 30)
        Me.UShape1.Name = "UShape1"
        Me.UShape1.Size = New System.Drawing.Size(78, 54)
        Me.UShape1.TabIndex = 2640
        '
        'PNSS
        '
        Me.PNSS.BackColor = System.Drawing.Color.White
        Me.PNSS.Controls.Add(Me.UStyle1)
        Me.PNSS.Controls.Add(Me.PPSS)
        Me.PNSS.Location = New System.Drawing.Point(102, 336)
        Me.PNSS.Name = "PNSS"
        Me.PNSS.Size = New System.Drawing.Size(90, 90)
        Me.PNSS.TabIndex = 2706
        '
        'UStyle1
        '
        Me.UStyle1.BackColor = System.Drawing.Color.White
        Me.UStyle1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UStyle1.Location = New System.Drawing.Point(6, 30)
        Me.UStyle1.Name = "UStyle1"
        Me.UStyle1.Size = New System.Drawing.Size(78, 54)
        Me.UStyle1.TabIndex = 2694
        '
        'PPSS
        '
        Me.PPSS.BackColor = System.Drawing.Color.White
        Me.PPSS.Dock = System.Windows.Forms.DockStyle.Top
        Me.PPSS.Location = New System.Drawing.Point(0, 0)
        Me.PPSS.Name = "PPSS"
        Me.PPSS.Size = New System.Drawing.Size(90, 24)
        Me.PPSS.TabIndex = 2693
        Me.PPSS.TabStop = False
        '
        'PRUX
        '
        Me.PRUX.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PRUX.ContextMenuStrip = Me.CMRU
        Me.PRUX.Location = New System.Drawing.Point(0, 0)
        Me.PRUX.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PRUX.Name = "PRUX"
        Me.PRUX.Size = New System.Drawing.Size(24, 24)
        Me.PRUX.TabIndex = 119
        Me.PRUX.TabStop = False
        '
        'CMRU
        '
        Me.CMRU.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMRU.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PixelToolStripMenuItem, Me.ToolStripMenuItem35, Me.MillimeterToolStripMenuItem, Me.CentimeterToolStripMenuItem, Me.ToolStripMenuItem36, Me.To25ToolStripMenuItem, Me.To50ToolStripMenuItem, Me.To75ToolStripMenuItem, Me.ToolStripMenuItem38, Me.EnglishInchToolStripMenuItem, Me.PercentToolStripMenuItem})
        Me.CMRU.Name = "CMPD"
        Me.CMRU.ShowCheckMargin = True
        Me.CMRU.ShowImageMargin = False
        Me.CMRU.Size = New System.Drawing.Size(135, 198)
        '
        'PixelToolStripMenuItem
        '
        Me.PixelToolStripMenuItem.Checked = True
        Me.PixelToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PixelToolStripMenuItem.Name = "PixelToolStripMenuItem"
        Me.PixelToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.PixelToolStripMenuItem.Text = "Pixel"
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        Me.ToolStripMenuItem35.Size = New System.Drawing.Size(131, 6)
        '
        'MillimeterToolStripMenuItem
        '
        Me.MillimeterToolStripMenuItem.Name = "MillimeterToolStripMenuItem"
        Me.MillimeterToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.MillimeterToolStripMenuItem.Text = "Millimeter"
        '
        'CentimeterToolStripMenuItem
        '
        Me.CentimeterToolStripMenuItem.Name = "CentimeterToolStripMenuItem"
        Me.CentimeterToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.CentimeterToolStripMenuItem.Text = "Centimeter"
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        Me.ToolStripMenuItem36.Size = New System.Drawing.Size(131, 6)
        '
        'To25ToolStripMenuItem
        '
        Me.To25ToolStripMenuItem.Name = "To25ToolStripMenuItem"
        Me.To25ToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.To25ToolStripMenuItem.Text = "Meters 1:25"
        '
        'To50ToolStripMenuItem
        '
        Me.To50ToolStripMenuItem.Name = "To50ToolStripMenuItem"
        Me.To50ToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.To50ToolStripMenuItem.Text = "Meters 1:50"
        '
        'To75ToolStripMenuItem
        '
        Me.To75ToolStripMenuItem.Name = "To75ToolStripMenuItem"
        Me.To75ToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.To75ToolStripMenuItem.Text = "Meters 1:75"
        '
        'ToolStripMenuItem38
        '
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        Me.ToolStripMenuItem38.Size = New System.Drawing.Size(131, 6)
        '
        'EnglishInchToolStripMenuItem
        '
        Me.EnglishInchToolStripMenuItem.Name = "EnglishInchToolStripMenuItem"
        Me.EnglishInchToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.EnglishInchToolStripMenuItem.Text = "Inch"
        '
        'PercentToolStripMenuItem
        '
        Me.PercentToolStripMenuItem.Name = "PercentToolStripMenuItem"
        Me.PercentToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.PercentToolStripMenuItem.Text = "Percent"
        '
        'PRUA
        '
        Me.PRUA.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PRUA.ContextMenuStrip = Me.CMRU
        Me.PRUA.Location = New System.Drawing.Point(24, 0)
        Me.PRUA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PRUA.Name = "PRUA"
        Me.PRUA.Size = New System.Drawing.Size(200, 18)
        Me.PRUA.TabIndex = 119
        Me.PRUA.TabStop = False
        '
        'PRUB
        '
        Me.PRUB.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PRUB.ContextMenuStrip = Me.CMRU
        Me.PRUB.Location = New System.Drawing.Point(0, 24)
        Me.PRUB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PRUB.Name = "PRUB"
        Me.PRUB.Size = New System.Drawing.Size(18, 200)
        Me.PRUB.TabIndex = 119
        Me.PRUB.TabStop = False
        '
        'PVA5
        '
        Me.PVA5.BackColor = System.Drawing.Color.White
        Me.PVA5.Controls.Add(Me.pS06)
        Me.PVA5.Controls.Add(Me.pS05)
        Me.PVA5.Controls.Add(Me.pS04)
        Me.PVA5.Controls.Add(Me.pS03)
        Me.PVA5.Controls.Add(Me.pS02)
        Me.PVA5.Controls.Add(Me.pS01)
        Me.PVA5.Controls.Add(Me.PCOK)
        Me.PVA5.Controls.Add(Me.pShadow)
        Me.PVA5.Controls.Add(Me.UXTR)
        Me.PVA5.Controls.Add(Me.TXTR)
        Me.PVA5.Controls.Add(Me.Label1)
        Me.PVA5.Location = New System.Drawing.Point(42, 324)
        Me.PVA5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PVA5.Name = "PVA5"
        Me.PVA5.Size = New System.Drawing.Size(30, 30)
        Me.PVA5.TabIndex = 2700
        '
        'pS06
        '
        Me.pS06.BackColor = System.Drawing.Color.White
        Me.pS06.Location = New System.Drawing.Point(108, 102)
        Me.pS06.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pS06.Name = "pS06"
        Me.pS06.Size = New System.Drawing.Size(16, 16)
        Me.pS06.TabIndex = 2746
        Me.pS06.TabStop = False
        '
        'pS05
        '
        Me.pS05.BackColor = System.Drawing.Color.White
        Me.pS05.Location = New System.Drawing.Point(90, 102)
        Me.pS05.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pS05.Name = "pS05"
        Me.pS05.Size = New System.Drawing.Size(16, 16)
        Me.pS05.TabIndex = 2745
        Me.pS05.TabStop = False
        '
        'pS04
        '
        Me.pS04.BackColor = System.Drawing.Color.White
        Me.pS04.Location = New System.Drawing.Point(72, 102)
        Me.pS04.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pS04.Name = "pS04"
        Me.pS04.Size = New System.Drawing.Size(16, 16)
        Me.pS04.TabIndex = 2744
        Me.pS04.TabStop = False
        '
        'pS03
        '
        Me.pS03.BackColor = System.Drawing.Color.White
        Me.pS03.Location = New System.Drawing.Point(48, 102)
        Me.pS03.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pS03.Name = "pS03"
        Me.pS03.Size = New System.Drawing.Size(16, 16)
        Me.pS03.TabIndex = 2743
        Me.pS03.TabStop = False
        '
        'pS02
        '
        Me.pS02.BackColor = System.Drawing.Color.White
    End Sub

End Class
