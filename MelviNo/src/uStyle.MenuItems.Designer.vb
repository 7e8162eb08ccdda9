Partial Class uStyle
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents OpenCloneDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH15ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH16ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH17ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BlockTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SH18ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH19ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH20ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SmokeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH21ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH22ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH23ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH24ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH25ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SH26ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SH27ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH28ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH29ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH30ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ColorAllLinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SH31ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeepShapeStyleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeepPenSizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CartoonArtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH32ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH33ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH34ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH35ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AirbrushToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH36ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH37ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH38ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkinColorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH40ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
