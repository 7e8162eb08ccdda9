Partial Class uShape
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents AddJuneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddJulyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddAugustToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddSeptemberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddOctoberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddDecemberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddNovemberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThisMonthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CalendarSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DrawStrokeShapeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SN05ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BlockTip As System.Windows.Forms.ToolTip
    Friend WithEvents FreehandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FreehandLockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FreehandUnlockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FreehandEditingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FreehandOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FreehandSaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FreehandAddPointToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FreehandRemovePointToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FreehandGridfitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FreehandResumeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FreehandShowDistanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FreehandDrawAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FreehandDrawAsLineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FreehandDrawAsCurveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FreehandDrawAsRectangleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FreehandDrawAsEllipseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SN06ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SP16ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
