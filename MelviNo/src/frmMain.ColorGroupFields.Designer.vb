Partial Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    Friend WithEvents PTLD As System.Windows.Forms.PictureBox
    Friend WithEvents PTLF As System.Windows.Forms.PictureBox
    Friend WithEvents PCOL As System.Windows.Forms.PictureBox
    Friend WithEvents ColorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZorderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendBackwardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendForwardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendToBackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BringToFrontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyLinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteLinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LinkShapesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnlinkShapesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MarkLinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SquareShapeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PM5B As System.Windows.Forms.PictureBox
    Friend WithEvents PM5D As System.Windows.Forms.Panel
    Friend WithEvents UCOA As uScroll
    Friend WithEvents UCOB As uScroll
    Friend WithEvents UCOG As uScroll
    Friend WithEvents UCOR As uScroll
    Friend WithEvents LCOG As System.Windows.Forms.TextBox
    Friend WithEvents LCOB As System.Windows.Forms.TextBox
    Friend WithEvents LCOA As System.Windows.Forms.TextBox
    Friend WithEvents LCOR As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents PM5E As System.Windows.Forms.Panel
    Friend WithEvents PCOE As System.Windows.Forms.PictureBox
    Friend WithEvents PCOA As System.Windows.Forms.PictureBox
    Friend WithEvents PCOC As System.Windows.Forms.PictureBox
    Friend WithEvents PCOX As System.Windows.Forms.PictureBox
End Class
