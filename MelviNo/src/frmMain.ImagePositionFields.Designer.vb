Partial Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    Friend WithEvents PCOB As System.Windows.Forms.PictureBox
    Friend WithEvents PCOD As System.Windows.Forms.PictureBox
    Friend WithEvents PCOF As System.Windows.Forms.PictureBox
    Friend WithEvents PM5C As System.Windows.Forms.Panel
    Friend WithEvents LM5A As System.Windows.Forms.Label
    Friend WithEvents PM5F As System.Windows.Forms.Panel
    Friend WithEvents LM5C As System.Windows.Forms.Label
    Friend WithEvents PM5G As System.Windows.Forms.Panel
    Friend WithEvents pPalette As System.Windows.Forms.PictureBox
    Friend WithEvents LM5D As System.Windows.Forms.Label
    Friend WithEvents PM5H As System.Windows.Forms.Panel
    Friend WithEvents PDRE As System.Windows.Forms.PictureBox
    Friend WithEvents PDRD As System.Windows.Forms.PictureBox
    Friend WithEvents PDRA As System.Windows.Forms.PictureBox
    Friend WithEvents PDRC As System.Windows.Forms.PictureBox
    Friend WithEvents PDRB As System.Windows.Forms.PictureBox
    Friend WithEvents LM5E As System.Windows.Forms.Label
    Friend WithEvents PM5A As System.Windows.Forms.Panel
    Friend WithEvents PISC As System.Windows.Forms.Label
    Friend WithEvents LM3A As System.Windows.Forms.Label
    Friend WithEvents LM3D As System.Windows.Forms.Label
    Friend WithEvents ImageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyImageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PasteImageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As ToolStripSeparator
    Friend WithEvents dlgPrint As PrintDialog
    Friend WithEvents dlgPrintPreview As PrintPreviewDialog
    Friend WithEvents CHFM As uCheck
    Friend WithEvents USEB As uScroll
    Friend WithEvents USEA As uScroll
    Friend WithEvents LSEB As TextBox
    Friend WithEvents LSEA As TextBox
    Friend WithEvents Label60 As Label
    Friend WithEvents ShapePositionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FullStretchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LeftMarginToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MidMarginToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RightMarginToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenImageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveImageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label45 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents CHMA As uCheck
    Friend WithEvents CHMC As uCheck
End Class
