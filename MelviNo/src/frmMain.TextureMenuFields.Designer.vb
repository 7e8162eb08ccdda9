Partial Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    Friend WithEvents ClearTextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TmAuto As System.Windows.Forms.Timer
    Friend WithEvents CMHA As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PIHAS As System.Windows.Forms.PictureBox
    Friend WithEvents StandardShapeTextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeLineTextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeEdgeTextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeGlowTextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeShadowTextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PISMO As System.Windows.Forms.PictureBox
    Friend WithEvents CMSO As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SMO01ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SMO02ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents USFL As MelviNo.uScroll
    Friend WithEvents LSFL As System.Windows.Forms.TextBox
    Friend WithEvents PIREF As System.Windows.Forms.PictureBox
    Friend WithEvents CMRL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RFL01ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RFL02ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RFL03ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RFL04ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RFL05ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents POTY As System.Windows.Forms.PictureBox
    Friend WithEvents POTX As System.Windows.Forms.PictureBox
    Friend WithEvents POVY As System.Windows.Forms.PictureBox
    Friend WithEvents POVX As System.Windows.Forms.PictureBox
    Friend WithEvents PCON As System.Windows.Forms.PictureBox
    Friend WithEvents RFL00ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem46 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem48 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RFL06ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem49 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertTextureImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem50 As System.Windows.Forms.ToolStripSeparator
End Class
