Partial Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrinterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncludeCanvasEdgeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncludeEdgeFrameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncludeImageGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloneColorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UStyle1 As MelviNo.uStyle
    Friend WithEvents MoreColorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlignmentToGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AlignmentOnlyXaxisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlignmentOnlyYaxisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlignmentAllToGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlignmentSelectedToGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DynamicTextResizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditShapeTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloneSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenBackgroundImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearBackgroundImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LCGL As System.Windows.Forms.TextBox
    Friend WithEvents UCGL As MelviNo.uScroll
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PCOM As System.Windows.Forms.PictureBox
    Friend WithEvents EditInVariantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TmFocus As System.Windows.Forms.Timer
    Public WithEvents TmVariant As System.Windows.Forms.Timer
    Public WithEvents TmRelease As System.Windows.Forms.Timer
    Friend WithEvents POTD As System.Windows.Forms.PictureBox
    Friend WithEvents POTC As System.Windows.Forms.PictureBox
    Friend WithEvents TextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenTextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
