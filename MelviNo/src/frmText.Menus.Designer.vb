Partial Class frmText
    Inherits MetroFramework.Forms.MetroForm

    Friend WithEvents Insert09ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Insert11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert12ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert13ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Insert14ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert15ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert16ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert17ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert18ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert19ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents TmRelease As System.Windows.Forms.Timer
    Friend WithEvents Insert20ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert21ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert22ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Insert23ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert24ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert25ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert26ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert27ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Insert28ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Insert29ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert30ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectTextArtToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenDesignTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddAsDesignTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectDesignTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindNextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextAsProperToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents bFont As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
