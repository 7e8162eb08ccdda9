Partial Class frmText
    Inherits MetroFramework.Forms.MetroForm

    Friend WithEvents FindTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PTAF As System.Windows.Forms.PictureBox
    Friend WithEvents PTAE As System.Windows.Forms.PictureBox
    Friend WithEvents PTAB As System.Windows.Forms.PictureBox
    Friend WithEvents PTAD As System.Windows.Forms.PictureBox
    Friend WithEvents PTAA As System.Windows.Forms.PictureBox
    Friend WithEvents PTAC As System.Windows.Forms.PictureBox
    Friend WithEvents PTSA As System.Windows.Forms.PictureBox
    Friend WithEvents PTSC As System.Windows.Forms.PictureBox
    Friend WithEvents PTSE As System.Windows.Forms.PictureBox
    Friend WithEvents PTSB As System.Windows.Forms.PictureBox
    Friend WithEvents PTSD As System.Windows.Forms.PictureBox
    Friend WithEvents PTDA As System.Windows.Forms.PictureBox
    Friend WithEvents PTDB As System.Windows.Forms.PictureBox
    Friend WithEvents PTDC As System.Windows.Forms.PictureBox
    Friend WithEvents PTTA As System.Windows.Forms.PictureBox
    Friend WithEvents PTTD As System.Windows.Forms.PictureBox
    Friend WithEvents PTTC As System.Windows.Forms.PictureBox
    Friend WithEvents PTTB As System.Windows.Forms.PictureBox
    Public WithEvents TmInvalidate As System.Windows.Forms.Timer
    Friend WithEvents RenameShapeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TCOA As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InvertTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMFO As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyFontnameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyFontsizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyFontnameAndFontsizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PasteFontnameOrFontsizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PSLA As System.Windows.Forms.PictureBox
    Friend WithEvents PSLC As System.Windows.Forms.PictureBox
    Friend WithEvents CharacterMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents TmUpdateForm As System.Windows.Forms.Timer
    Friend WithEvents InsertDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
