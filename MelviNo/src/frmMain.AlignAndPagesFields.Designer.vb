Partial Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    Friend WithEvents PTAA As System.Windows.Forms.PictureBox
    Friend WithEvents PTAC As System.Windows.Forms.PictureBox
    Friend WithEvents PM4F As System.Windows.Forms.Panel
    Friend WithEvents LM4D As System.Windows.Forms.Label
    Friend WithEvents PTSA As System.Windows.Forms.PictureBox
    Friend WithEvents PTSC As System.Windows.Forms.PictureBox
    Friend WithEvents PTSE As System.Windows.Forms.PictureBox
    Friend WithEvents PTSB As System.Windows.Forms.PictureBox
    Friend WithEvents PTSD As System.Windows.Forms.PictureBox
    Friend WithEvents PM4G As System.Windows.Forms.Panel
    Friend WithEvents LM4E As System.Windows.Forms.Label
    Friend WithEvents PM4A As System.Windows.Forms.Panel
    Friend WithEvents PCCL As System.Windows.Forms.PictureBox
    Friend WithEvents PRINS As System.Windows.Forms.PictureBox
    Friend WithEvents PTLG As System.Windows.Forms.PictureBox
    Friend WithEvents PTLH As System.Windows.Forms.PictureBox
    Friend WithEvents PM3H As System.Windows.Forms.Panel
    Friend WithEvents LM3G As System.Windows.Forms.Label
    Friend WithEvents UsingTransparentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShapeAlignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlignToTopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlignToLeftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AlignToBottomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlignToRightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem58 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AlignToFillToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PM4H As System.Windows.Forms.Panel
    Friend WithEvents LM4F As System.Windows.Forms.Label
    Friend WithEvents InsertClipartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PRCL As System.Windows.Forms.PictureBox
    Friend WithEvents FullImageMarkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutShapesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PRIS As System.Windows.Forms.PictureBox
    Friend WithEvents LBPGB As System.Windows.Forms.PictureBox
    Friend WithEvents LBPGA As System.Windows.Forms.PictureBox
    Friend WithEvents LBPGD As System.Windows.Forms.PictureBox
    Friend WithEvents LBPGC As System.Windows.Forms.PictureBox
    Friend WithEvents LBPGF As System.Windows.Forms.PictureBox
    Friend WithEvents LBPGE As System.Windows.Forms.PictureBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Show1PageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
