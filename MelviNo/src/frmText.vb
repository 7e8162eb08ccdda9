' Declares the controls of a MetroFramework form built around one rich text box, with a main menu
' of file, edit, case-conversion and insert commands, a context menu repeating the editing
' commands, a timer and a tooltip. Every control is a Friend WithEvents field, so any procedure
' whose Handles clause names one of these fields is bound to that control's events. Assigning a
' new object to such a field moves those Handles-bound handlers from the old object to the new
' one, so replacing a control at run time keeps its wiring.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmText
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Private and not WithEvents, since it raises no events of its own; an IContainer disposes
    ''' each component added to it when it is itself disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so a handler can read and change TXOB
    ''' without marshalling calls, and it fires only while Enabled is true.
    ''' </summary>
    Friend WithEvents TmUpdate As System.Windows.Forms.Timer
    Friend WithEvents BlockTip As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators only divide menu groups visually and carry no command.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DynamicTextResizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadMoreFontsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextAsLowerCaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextAsUpperCaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The context-menu items below repeat Edit menu entries under names ending in 1 because a
    ''' ToolStripItem can belong to only one strip at a time; adding one item to both menus would
    ''' move it out of the first.
    ''' </summary>
    Friend WithEvents CMTX As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SmallLettersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HighCaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Friend access lets other code in the same assembly reach the text and selection of this
    ''' editing surface directly.
    ''' </summary>
    Friend WithEvents TXOB As System.Windows.Forms.RichTextBox
    Friend WithEvents InsertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Insert items 01 to 08 and date items 01 to 05 are separate objects, so each needs its own
    ''' handler or must be listed in a shared handler's Handles clause.
    ''' </summary>
    Friend WithEvents Insert01ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert02ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert03ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert04ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert05ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert06ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Insert07ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Insert08ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertDate01ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertDate02ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertDate03ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertDate04ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertDate05ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DatePickerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripSeparator

End Class
