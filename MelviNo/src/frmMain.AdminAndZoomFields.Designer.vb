Partial Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    Public WithEvents TmThumbnail As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem59 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetAsDesktopWallpaperToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdminToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AD01ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AD02ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AD03ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AD04ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AD05ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AD06ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AD07ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AD08ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AD09ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AD10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem65 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem67 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem66 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem68 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AD11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PZOOM As System.Windows.Forms.PictureBox
    Public WithEvents TmZoom As System.Windows.Forms.Timer
    Friend WithEvents PNZO As System.Windows.Forms.Panel
    Friend WithEvents PPZO As System.Windows.Forms.PictureBox
    Friend WithEvents PTLI As System.Windows.Forms.PictureBox
    Friend WithEvents CHSF As MelviNo.uCheck
    Friend WithEvents PRTA As System.Windows.Forms.PictureBox
    Friend WithEvents CMRT As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RotateFromLeftToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotateOnMiddleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotateFromRightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TmForm As System.Windows.Forms.Timer
    Friend WithEvents CalculateAndInsertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddATextboxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearFormTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveCalculationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem71 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem72 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CenterLabelTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
