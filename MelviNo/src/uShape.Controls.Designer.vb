Partial Class uShape
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents MSNU As System.Windows.Forms.MenuStrip
    Friend WithEvents PAEN As System.Windows.Forms.Panel
    Friend WithEvents PTEM As System.Windows.Forms.PictureBox
    Friend WithEvents PSLA As System.Windows.Forms.PictureBox
    Friend WithEvents PSLC As System.Windows.Forms.PictureBox
    Public WithEvents TmScroll As Timer
    Friend WithEvents TmFocus As Timer
    Friend WithEvents InsertTextToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SN01ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SN02ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SN03ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddShapeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripSeparator
    Friend WithEvents SP01ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SP02ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SP03ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SP04ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SP05ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SP06ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SP07ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SP08ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SP09ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SP10ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SP11ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SP12ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SP13ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SP14ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SP15ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As ToolStripSeparator
    Friend WithEvents SN04ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents CalendarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddJanuaryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddFebruaryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddMarchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddAprilToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddMayToolStripMenuItem As ToolStripMenuItem
End Class
