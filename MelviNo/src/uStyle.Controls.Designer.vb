Partial Class uStyle
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents TmFocus As System.Windows.Forms.Timer
    Public WithEvents TmScroll As System.Windows.Forms.Timer
    Friend WithEvents PAEN As System.Windows.Forms.Panel
    Friend WithEvents PTEM As System.Windows.Forms.PictureBox
    Friend WithEvents PSLA As System.Windows.Forms.PictureBox
    Friend WithEvents PSLC As System.Windows.Forms.PictureBox
    Friend WithEvents MSNU As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH01ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH02ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH03ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH04ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH05ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH06ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH07ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH08ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH09ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UseSheetsForTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenStyleFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StyleViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveStyleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearTheListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PSLF As System.Windows.Forms.PictureBox
    Friend WithEvents PSCL As System.Windows.Forms.PictureBox
    Friend WithEvents CloneSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SH10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FadeDownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pVariant As System.Windows.Forms.PictureBox
    Friend WithEvents LettersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH12ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH13ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH14ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
