Partial Class frmText
    Inherits MetroFramework.Forms.MetroForm

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmText))
        Me.TmUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.BlockTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.CMTX = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.SmallLettersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HighCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.RenameShapeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenDesignTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddAsDesignTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectDesignTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectTextArtToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DynamicTextResizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadMoreFontsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CharacterMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextAsLowerCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextAsUpperCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextAsProperToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindNextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.InvertTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert01ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert02ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert03ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert04ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert05ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert13ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.Insert22ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert24ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert25ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert26ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert27ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert28ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.Insert06ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert07ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert08ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert09ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.Insert10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert23ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.Insert14ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert16ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert17ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert18ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.Insert19ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert20ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert21ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.Insert29ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Insert30ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertDateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertDate04ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertDate05ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertDate01ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertDate02ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertDate03ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripSeparator()
        Me.DatePickerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TXOB = New System.Windows.Forms.RichTextBox()
        Me.TmRelease = New System.Windows.Forms.Timer(Me.components)
        Me.bClose = New System.Windows.Forms.Button()
        Me.bFont = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CMFO = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyFontnameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyFontsizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyFontnameAndFontsizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.PasteFontnameOrFontsizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PTAF = New System.Windows.Forms.PictureBox()
        Me.PTAE = New System.Windows.Forms.PictureBox()
        Me.PTAB = New System.Windows.Forms.PictureBox()
        Me.PTAD = New System.Windows.Forms.PictureBox()
        Me.PTAA = New System.Windows.Forms.PictureBox()
        Me.PTAC = New System.Windows.Forms.PictureBox()
        Me.PTSA = New System.Windows.Forms.PictureBox()
        Me.PTSC = New System.Windows.Forms.PictureBox()
        Me.PTSE = New System.Windows.Forms.PictureBox()
        Me.PTSB = New System.Windows.Forms.PictureBox()
        Me.PTSD = New System.Windows.Forms.PictureBox()
        Me.PTDA = New System.Windows.Forms.PictureBox()
        Me.PTDB = New System.Windows.Forms.PictureBox()
        Me.PTDC = New System.Windows.Forms.PictureBox()
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PTTA = New System.Windows.Forms.PictureBox()
        Me.PTTD = New System.Windows.Forms.PictureBox()
        Me.PTTC = New System.Windows.Forms.PictureBox()
        Me.PTTB = New System.Windows.Forms.PictureBox()
        Me.TmInvalidate = New System.Windows.Forms.Timer(Me.components)
        Me.TCOA = New System.Windows.Forms.PictureBox()
        Me.PSLA = New System.Windows.Forms.PictureBox()
        Me.PSLC = New System.Windows.Forms.PictureBox()
        Me.TmUpdateForm = New System.Windows.Forms.Timer(Me.components)
        Me.CMTX.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.CMFO.SuspendLayout()
        CType(Me.PTAF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTAE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTAB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTAD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTAA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTAC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTSA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTSC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTSE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTSB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTSD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTDA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTDC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMPL.SuspendLayout()
        CType(Me.PTTA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTTD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTTC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTTB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TCOA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BlockTip
        '
        Me.BlockTip.OwnerDraw = True
        '
        'CMTX
        '
        Me.CMTX.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMTX.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem1, Me.PasteToolStripMenuItem1, Me.CutToolStripMenuItem1, Me.ToolStripMenuItem6, Me.DeleteToolStripMenuItem1, Me.ToolStripMenuItem7, Me.SmallLettersToolStripMenuItem, Me.HighCaseToolStripMenuItem, Me.ToolStripMenuItem8, Me.SelectAllToolStripMenuItem1})
        Me.CMTX.Name = "CMRF"
        Me.CMTX.Size = New System.Drawing.Size(165, 176)
        '
        'CopyToolStripMenuItem1
        '
        Me.CopyToolStripMenuItem1.Name = "CopyToolStripMenuItem1"
        Me.CopyToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.CopyToolStripMenuItem1.Text = "Copy"
        '
        'PasteToolStripMenuItem1
        '
        Me.PasteToolStripMenuItem1.Name = "PasteToolStripMenuItem1"
        Me.PasteToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.PasteToolStripMenuItem1.Text = "Paste"
        '
        'CutToolStripMenuItem1
        '
        Me.CutToolStripMenuItem1.Name = "CutToolStripMenuItem1"
        Me.CutToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.CutToolStripMenuItem1.Text = "Cut"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(161, 6)
        '
        'DeleteToolStripMenuItem1
        '
        Me.DeleteToolStripMenuItem1.Name = "DeleteToolStripMenuItem1"
        Me.DeleteToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeleteToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.DeleteToolStripMenuItem1.Text = "Delete"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(161, 6)
        '
        'SmallLettersToolStripMenuItem
        '
        Me.SmallLettersToolStripMenuItem.Name = "SmallLettersToolStripMenuItem"
        Me.SmallLettersToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.SmallLettersToolStripMenuItem.Text = "Small Letters"
        '
        'HighCaseToolStripMenuItem
        '
        Me.HighCaseToolStripMenuItem.Name = "HighCaseToolStripMenuItem"
        Me.HighCaseToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.HighCaseToolStripMenuItem.Text = "High Case"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(161, 6)
        '
        'SelectAllToolStripMenuItem1
        '
        Me.SelectAllToolStripMenuItem1.Name = "SelectAllToolStripMenuItem1"
        Me.SelectAllToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.SelectAllToolStripMenuItem1.Text = "Select All"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.White
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.InsertToolStripMenuItem, Me.InsertDateToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(20, 30)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(576, 24)
        Me.MenuStrip1.TabIndex = 2941
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFileToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripMenuItem15, Me.RenameShapeToolStripMenuItem, Me.ToolStripMenuItem17, Me.OpenDesignTextToolStripMenuItem, Me.AddAsDesignTextToolStripMenuItem, Me.SelectDesignTextToolStripMenuItem, Me.ToolStripMenuItem1, Me.SelectTextArtToolStripMenuItem1, Me.DynamicTextResizeToolStripMenuItem, Me.DownloadMoreFontsToolStripMenuItem, Me.ToolStripMenuItem2, Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenFileToolStripMenuItem
        '
        Me.OpenFileToolStripMenuItem.Name = "OpenFileToolStripMenuItem"
        Me.OpenFileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenFileToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.OpenFileToolStripMenuItem.Text = "Open File"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save as..."
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(217, 6)
        '
        'RenameShapeToolStripMenuItem
        '
        Me.RenameShapeToolStripMenuItem.Name = "RenameShapeToolStripMenuItem"
        Me.RenameShapeToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.RenameShapeToolStripMenuItem.Text = "Rename Shape"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(217, 6)
        '
        'OpenDesignTextToolStripMenuItem
        '
        Me.OpenDesignTextToolStripMenuItem.Name = "OpenDesignTextToolStripMenuItem"
        Me.OpenDesignTextToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.OpenDesignTextToolStripMenuItem.Text = "Open Design Text"
        '
        'AddAsDesignTextToolStripMenuItem
        '
        Me.AddAsDesignTextToolStripMenuItem.Name = "AddAsDesignTextToolStripMenuItem"
        Me.AddAsDesignTextToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.AddAsDesignTextToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.AddAsDesignTextToolStripMenuItem.Text = "Add as Design Text"
        '
        'SelectDesignTextToolStripMenuItem
        '
        Me.SelectDesignTextToolStripMenuItem.Name = "SelectDesignTextToolStripMenuItem"
        Me.SelectDesignTextToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.SelectDesignTextToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SelectDesignTextToolStripMenuItem.Text = "Select Design Text"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(217, 6)
        '
        'SelectTextArtToolStripMenuItem1
        '
        Me.SelectTextArtToolStripMenuItem1.Name = "SelectTextArtToolStripMenuItem1"
        Me.SelectTextArtToolStripMenuItem1.Size = New System.Drawing.Size(220, 22)
        Me.SelectTextArtToolStripMenuItem1.Text = "Select Text Art"
        '
        'DynamicTextResizeToolStripMenuItem
        '
        Me.DynamicTextResizeToolStripMenuItem.Name = "DynamicTextResizeToolStripMenuItem"
        Me.DynamicTextResizeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.DynamicTextResizeToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DynamicTextResizeToolStripMenuItem.Text = "Dynamic Text Resize"
        '
        'DownloadMoreFontsToolStripMenuItem
        '
        Me.DownloadMoreFontsToolStripMenuItem.Name = "DownloadMoreFontsToolStripMenuItem"
        Me.DownloadMoreFontsToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.DownloadMoreFontsToolStripMenuItem.Text = "Download More Fonts"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(217, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CharacterMapToolStripMenuItem, Me.ToolStripMenuItem21, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.CutToolStripMenuItem, Me.ToolStripMenuItem3, Me.DeleteToolStripMenuItem, Me.ToolStripMenuItem4, Me.TextAsLowerCaseToolStripMenuItem, Me.TextAsUpperCaseToolStripMenuItem, Me.TextAsProperToolStripMenuItem, Me.ToolStripMenuItem5, Me.SelectAllToolStripMenuItem, Me.ToolStripMenuItem18, Me.FindTextToolStripMenuItem, Me.FindNextToolStripMenuItem, Me.ToolStripMenuItem19, Me.ReplaceToolStripMenuItem, Me.ReplaceAllToolStripMenuItem, Me.ToolStripMenuItem16, Me.InvertTextToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'CharacterMapToolStripMenuItem
        '
        Me.CharacterMapToolStripMenuItem.Name = "CharacterMapToolStripMenuItem"
        Me.CharacterMapToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.CharacterMapToolStripMenuItem.Text = "Character Map"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(161, 6)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(161, 6)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(161, 6)
        '
        'TextAsLowerCaseToolStripMenuItem
        '
        Me.TextAsLowerCaseToolStripMenuItem.Name = "TextAsLowerCaseToolStripMenuItem"
        Me.TextAsLowerCaseToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.TextAsLowerCaseToolStripMenuItem.Text = "Small Letters"
        '
        'TextAsUpperCaseToolStripMenuItem
        '
        Me.TextAsUpperCaseToolStripMenuItem.Name = "TextAsUpperCaseToolStripMenuItem"
        Me.TextAsUpperCaseToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.TextAsUpperCaseToolStripMenuItem.Text = "High Case"
        '
        'TextAsProperToolStripMenuItem
        '
        Me.TextAsProperToolStripMenuItem.Name = "TextAsProperToolStripMenuItem"
        Me.TextAsProperToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.TextAsProperToolStripMenuItem.Text = "Proper Case"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(161, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(161, 6)
        '
        'FindTextToolStripMenuItem
        '
        Me.FindTextToolStripMenuItem.Name = "FindTextToolStripMenuItem"
        Me.FindTextToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.FindTextToolStripMenuItem.Text = "Find"
        '
        'FindNextToolStripMenuItem
        '
        Me.FindNextToolStripMenuItem.Name = "FindNextToolStripMenuItem"
        Me.FindNextToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.FindNextToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.FindNextToolStripMenuItem.Text = "Find Next"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(161, 6)
        '
        'ReplaceToolStripMenuItem
        '
        Me.ReplaceToolStripMenuItem.Name = "ReplaceToolStripMenuItem"
        Me.ReplaceToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ReplaceToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ReplaceToolStripMenuItem.Text = "Replace"
        '
        'ReplaceAllToolStripMenuItem
        '
        Me.ReplaceAllToolStripMenuItem.Name = "ReplaceAllToolStripMenuItem"
        Me.ReplaceAllToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ReplaceAllToolStripMenuItem.Text = "Replace All"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(161, 6)
        '
        'InvertTextToolStripMenuItem
        '
        Me.InvertTextToolStripMenuItem.Name = "InvertTextToolStripMenuItem"
        Me.InvertTextToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.InvertTextToolStripMenuItem.Text = "Invert Text"
        '
        'InsertToolStripMenuItem
        '
        Me.InsertToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Insert01ToolStripMenuItem, Me.Insert02ToolStripMenuItem, Me.Insert03ToolStripMenuItem, Me.Insert04ToolStripMenuItem, Me.Insert05ToolStripMenuItem, Me.Insert13ToolStripMenuItem, Me.ToolStripMenuItem13, Me.Insert22ToolStripMenuItem, Me.Insert24ToolStripMenuItem, Me.Insert25ToolStripMenuItem, Me.Insert26ToolStripMenuItem, Me.Insert27ToolStripMenuItem, Me.Insert28ToolStripMenuItem, Me.ToolStripMenuItem9, Me.Insert06ToolStripMenuItem, Me.Insert07ToolStripMenuItem, Me.Insert08ToolStripMenuItem, Me.Insert09ToolStripMenuItem, Me.ToolStripMenuItem10, Me.Insert10ToolStripMenuItem, Me.Insert11ToolStripMenuItem, Me.Insert12ToolStripMenuItem, Me.Insert23ToolStripMenuItem, Me.ToolStripMenuItem11, Me.Insert14ToolStripMenuItem, Me.Insert15ToolStripMenuItem, Me.Insert16ToolStripMenuItem, Me.Insert17ToolStripMenuItem, Me.Insert18ToolStripMenuItem, Me.ToolStripMenuItem12, Me.Insert19ToolStripMenuItem, Me.Insert20ToolStripMenuItem, Me.Insert21ToolStripMenuItem, Me.ToolStripMenuItem14, Me.Insert29ToolStripMenuItem, Me.Insert30ToolStripMenuItem})
        Me.InsertToolStripMenuItem.Name = "InsertToolStripMenuItem"
        Me.InsertToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.InsertToolStripMenuItem.Text = "Insert Text"
        '
        'Insert01ToolStripMenuItem
        '
        Me.Insert01ToolStripMenuItem.Name = "Insert01ToolStripMenuItem"
        Me.Insert01ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert01ToolStripMenuItem.Text = "Insert 01"
        '
        'Insert02ToolStripMenuItem
        '
        Me.Insert02ToolStripMenuItem.Name = "Insert02ToolStripMenuItem"
        Me.Insert02ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert02ToolStripMenuItem.Text = "Insert 02"
        '
        'Insert03ToolStripMenuItem
        '
        Me.Insert03ToolStripMenuItem.Name = "Insert03ToolStripMenuItem"
        Me.Insert03ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert03ToolStripMenuItem.Text = "Insert 03"
        '
        'Insert04ToolStripMenuItem
        '
        Me.Insert04ToolStripMenuItem.Name = "Insert04ToolStripMenuItem"
        Me.Insert04ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert04ToolStripMenuItem.Text = "Insert 04"
        '
        'Insert05ToolStripMenuItem
        '
        Me.Insert05ToolStripMenuItem.Name = "Insert05ToolStripMenuItem"
        Me.Insert05ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert05ToolStripMenuItem.Text = "Insert 05"
        '
        'Insert13ToolStripMenuItem
        '
        Me.Insert13ToolStripMenuItem.Name = "Insert13ToolStripMenuItem"
        Me.Insert13ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert13ToolStripMenuItem.Text = "Insert13"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(115, 6)
        '
        'Insert22ToolStripMenuItem
        '
        Me.Insert22ToolStripMenuItem.Name = "Insert22ToolStripMenuItem"
        Me.Insert22ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert22ToolStripMenuItem.Text = "Insert22"
        '
        'Insert24ToolStripMenuItem
        '
        Me.Insert24ToolStripMenuItem.Name = "Insert24ToolStripMenuItem"
        Me.Insert24ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert24ToolStripMenuItem.Text = "Insert24"
        '
        'Insert25ToolStripMenuItem
        '
        Me.Insert25ToolStripMenuItem.Name = "Insert25ToolStripMenuItem"
        Me.Insert25ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert25ToolStripMenuItem.Text = "Insert25"
        '
        'Insert26ToolStripMenuItem
        '
        Me.Insert26ToolStripMenuItem.Name = "Insert26ToolStripMenuItem"
        Me.Insert26ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert26ToolStripMenuItem.Text = "Insert26"
        '
        'Insert27ToolStripMenuItem
        '
        Me.Insert27ToolStripMenuItem.Name = "Insert27ToolStripMenuItem"
        Me.Insert27ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert27ToolStripMenuItem.Text = "Insert27"
        '
        'Insert28ToolStripMenuItem
        '
        Me.Insert28ToolStripMenuItem.Name = "Insert28ToolStripMenuItem"
        Me.Insert28ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert28ToolStripMenuItem.Text = "Insert28"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(115, 6)
        '
        'Insert06ToolStripMenuItem
        '
        Me.Insert06ToolStripMenuItem.Name = "Insert06ToolStripMenuItem"
        Me.Insert06ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert06ToolStripMenuItem.Text = "Insert 06"
        '
        'Insert07ToolStripMenuItem
        '
        Me.Insert07ToolStripMenuItem.Name = "Insert07ToolStripMenuItem"
        Me.Insert07ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert07ToolStripMenuItem.Text = "Insert 07"
        '
        'Insert08ToolStripMenuItem
        '
        Me.Insert08ToolStripMenuItem.Name = "Insert08ToolStripMenuItem"
        Me.Insert08ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert08ToolStripMenuItem.Text = "Insert 08"
        '
        'Insert09ToolStripMenuItem
        '
        Me.Insert09ToolStripMenuItem.Name = "Insert09ToolStripMenuItem"
        Me.Insert09ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert09ToolStripMenuItem.Text = "Insert 09"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(115, 6)
        '
        'Insert10ToolStripMenuItem
        '
        Me.Insert10ToolStripMenuItem.Name = "Insert10ToolStripMenuItem"
        Me.Insert10ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert10ToolStripMenuItem.Text = "Insert 10"
        '
        'Insert11ToolStripMenuItem
        '
        Me.Insert11ToolStripMenuItem.Name = "Insert11ToolStripMenuItem"
        Me.Insert11ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert11ToolStripMenuItem.Text = "Insert 11"
        '
        'Insert12ToolStripMenuItem
        '
        Me.Insert12ToolStripMenuItem.Name = "Insert12ToolStripMenuItem"
        Me.Insert12ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert12ToolStripMenuItem.Text = "Insert 12"
        '
        'Insert23ToolStripMenuItem
        '
        Me.Insert23ToolStripMenuItem.Name = "Insert23ToolStripMenuItem"
        Me.Insert23ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert23ToolStripMenuItem.Text = "Insert23"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(115, 6)
        '
        'Insert14ToolStripMenuItem
        '
        Me.Insert14ToolStripMenuItem.Name = "Insert14ToolStripMenuItem"
        Me.Insert14ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert14ToolStripMenuItem.Text = "Insert14"
        '
        'Insert15ToolStripMenuItem
        '
        Me.Insert15ToolStripMenuItem.Name = "Insert15ToolStripMenuItem"
        Me.Insert15ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert15ToolStripMenuItem.Text = "Insert15"
        '
        'Insert16ToolStripMenuItem
        '
        Me.Insert16ToolStripMenuItem.Name = "Insert16ToolStripMenuItem"
        Me.Insert16ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert16ToolStripMenuItem.Text = "Insert16"
        '
        'Insert17ToolStripMenuItem
        '
        Me.Insert17ToolStripMenuItem.Name = "Insert17ToolStripMenuItem"
        Me.Insert17ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert17ToolStripMenuItem.Text = "Insert17"
        '
        'Insert18ToolStripMenuItem
        '
        Me.Insert18ToolStripMenuItem.Name = "Insert18ToolStripMenuItem"
        Me.Insert18ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert18ToolStripMenuItem.Text = "Insert18"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(115, 6)
        '
        'Insert19ToolStripMenuItem
        '
        Me.Insert19ToolStripMenuItem.Name = "Insert19ToolStripMenuItem"
        Me.Insert19ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert19ToolStripMenuItem.Text = "Insert19"
        '
        'Insert20ToolStripMenuItem
        '
        Me.Insert20ToolStripMenuItem.Name = "Insert20ToolStripMenuItem"
        Me.Insert20ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert20ToolStripMenuItem.Text = "Insert20"
        '
        'Insert21ToolStripMenuItem
        '
        Me.Insert21ToolStripMenuItem.Name = "Insert21ToolStripMenuItem"
        Me.Insert21ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert21ToolStripMenuItem.Text = "Insert21"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(115, 6)
        '
        'Insert29ToolStripMenuItem
        '
        Me.Insert29ToolStripMenuItem.Name = "Insert29ToolStripMenuItem"
        Me.Insert29ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert29ToolStripMenuItem.Text = "Insert29"
        '
        'Insert30ToolStripMenuItem
        '
        Me.Insert30ToolStripMenuItem.Name = "Insert30ToolStripMenuItem"
        Me.Insert30ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.Insert30ToolStripMenuItem.Text = "Insert30"
        '
        'InsertDateToolStripMenuItem
        '
        Me.InsertDateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertDate04ToolStripMenuItem, Me.InsertDate05ToolStripMenuItem, Me.ToolStripMenuItem22, Me.InsertDate01ToolStripMenuItem, Me.InsertDate02ToolStripMenuItem, Me.InsertDate03ToolStripMenuItem, Me.ToolStripMenuItem23, Me.DatePickerToolStripMenuItem})
        Me.InsertDateToolStripMenuItem.Name = "InsertDateToolStripMenuItem"
        Me.InsertDateToolStripMenuItem.Size = New System.Drawing.Size(75, 20)
        Me.InsertDateToolStripMenuItem.Text = "Insert Date"
        '
        'InsertDate04ToolStripMenuItem
        '
        Me.InsertDate04ToolStripMenuItem.Name = "InsertDate04ToolStripMenuItem"
        Me.InsertDate04ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.InsertDate04ToolStripMenuItem.Text = "25-09-2012"
        '
        'InsertDate05ToolStripMenuItem
        '
        Me.InsertDate05ToolStripMenuItem.Name = "InsertDate05ToolStripMenuItem"
        Me.InsertDate05ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.InsertDate05ToolStripMenuItem.Text = "2012-25-09"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(159, 6)
        '
        'InsertDate01ToolStripMenuItem
        '
        Me.InsertDate01ToolStripMenuItem.Name = "InsertDate01ToolStripMenuItem"
        Me.InsertDate01ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.InsertDate01ToolStripMenuItem.Text = "Day/Month/Year"
        '
        'InsertDate02ToolStripMenuItem
        '
        Me.InsertDate02ToolStripMenuItem.Name = "InsertDate02ToolStripMenuItem"
        Me.InsertDate02ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.InsertDate02ToolStripMenuItem.Text = "Month/Day/Year"
        '
        'InsertDate03ToolStripMenuItem
        '
        Me.InsertDate03ToolStripMenuItem.Name = "InsertDate03ToolStripMenuItem"
        Me.InsertDate03ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.InsertDate03ToolStripMenuItem.Text = "Year/Month/Day"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(159, 6)
        '
        'DatePickerToolStripMenuItem
        '
        Me.DatePickerToolStripMenuItem.Name = "DatePickerToolStripMenuItem"
        Me.DatePickerToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.DatePickerToolStripMenuItem.Text = "Date Picker..."
        '
        'TXOB
        '
        Me.TXOB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TXOB.BackColor = System.Drawing.Color.White
        Me.TXOB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXOB.ContextMenuStrip = Me.CMTX
        Me.TXOB.DetectUrls = False
        Me.TXOB.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TXOB.ForeColor = System.Drawing.Color.Black
        Me.TXOB.Location = New System.Drawing.Point(24, 114)
        Me.TXOB.Margin = New System.Windows.Forms.Padding(10)
        Me.TXOB.Name = "TXOB"
        Me.TXOB.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.TXOB.Size = New System.Drawing.Size(567, 236)
        Me.TXOB.TabIndex = 0
        Me.TXOB.Text = ""
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(516, 371)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(78, 24)
        Me.bClose.TabIndex = 0
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'bFont
        '
        Me.bFont.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bFont.Location = New System.Drawing.Point(426, 371)
        Me.bFont.Name = "bFont"
        Me.bFont.Size = New System.Drawing.Size(78, 24)
        Me.bFont.TabIndex = 1
        Me.bFont.Text = "Select..."
        Me.bFont.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoEllipsis = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.ContextMenuStrip = Me.CMFO
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(54, 372)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(222, 22)
        Me.Label2.TabIndex = 2964
        Me.Label2.Text = "Fontname  12  pt"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CMFO
        '
        Me.CMFO.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMFO.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyFontnameToolStripMenuItem, Me.CopyFontsizeToolStripMenuItem, Me.CopyFontnameAndFontsizeToolStripMenuItem, Me.ToolStripMenuItem20, Me.PasteFontnameOrFontsizeToolStripMenuItem})
        Me.CMFO.Name = "CMPD"
        Me.CMFO.Size = New System.Drawing.Size(229, 98)
        '
        'CopyFontnameToolStripMenuItem
        '
        Me.CopyFontnameToolStripMenuItem.Name = "CopyFontnameToolStripMenuItem"
        Me.CopyFontnameToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.CopyFontnameToolStripMenuItem.Text = "Copy only Fontname"
        '
        'CopyFontsizeToolStripMenuItem
        '
        Me.CopyFontsizeToolStripMenuItem.Name = "CopyFontsizeToolStripMenuItem"
        Me.CopyFontsizeToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.CopyFontsizeToolStripMenuItem.Text = "Copy only Fontsize"
        '
        'CopyFontnameAndFontsizeToolStripMenuItem
        '
        Me.CopyFontnameAndFontsizeToolStripMenuItem.Name = "CopyFontnameAndFontsizeToolStripMenuItem"
        Me.CopyFontnameAndFontsizeToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.CopyFontnameAndFontsizeToolStripMenuItem.Text = "Copy Fontname and Fontsize"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(225, 6)
        '
        'PasteFontnameOrFontsizeToolStripMenuItem
        '
        Me.PasteFontnameOrFontsizeToolStripMenuItem.Name = "PasteFontnameOrFontsizeToolStripMenuItem"
        Me.PasteFontnameOrFontsizeToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.PasteFontnameOrFontsizeToolStripMenuItem.Text = "Paste Fontname or Fontsize"
        '
        'PTAF
        '
        Me.PTAF.BackColor = System.Drawing.Color.White
        Me.PTAF.Location = New System.Drawing.Point(156, 72)
        Me.PTAF.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTAF.Name = "PTAF"
        Me.PTAF.Size = New System.Drawing.Size(22, 22)
        Me.PTAF.TabIndex = 2694
        Me.PTAF.TabStop = False
        '
        'PTAE
        '
        Me.PTAE.BackColor = System.Drawing.Color.White
        Me.PTAE.Location = New System.Drawing.Point(108, 72)
        Me.PTAE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTAE.Name = "PTAE"
        Me.PTAE.Size = New System.Drawing.Size(22, 22)
        Me.PTAE.TabIndex = 2693
        Me.PTAE.TabStop = False
        '
        'PTAB
        '
        Me.PTAB.BackColor = System.Drawing.Color.White
        Me.PTAB.Location = New System.Drawing.Point(132, 72)
        Me.PTAB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTAB.Name = "PTAB"
        Me.PTAB.Size = New System.Drawing.Size(22, 22)
        Me.PTAB.TabIndex = 2690
        Me.PTAB.TabStop = False
        '
        'PTAD
        '
        Me.PTAD.BackColor = System.Drawing.Color.White
        Me.PTAD.Location = New System.Drawing.Point(60, 72)
        Me.PTAD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTAD.Name = "PTAD"
        Me.PTAD.Size = New System.Drawing.Size(22, 22)
        Me.PTAD.TabIndex = 2692
        Me.PTAD.TabStop = False
        '
        'PTAA
        '
        Me.PTAA.BackColor = System.Drawing.Color.White
        Me.PTAA.Location = New System.Drawing.Point(36, 72)
        Me.PTAA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTAA.Name = "PTAA"
        Me.PTAA.Size = New System.Drawing.Size(22, 22)
        Me.PTAA.TabIndex = 2689
        Me.PTAA.TabStop = False
        '
        'PTAC
        '
        Me.PTAC.BackColor = System.Drawing.Color.White
        Me.PTAC.Location = New System.Drawing.Point(84, 72)
        Me.PTAC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTAC.Name = "PTAC"
        Me.PTAC.Size = New System.Drawing.Size(22, 22)
        Me.PTAC.TabIndex = 2691
        Me.PTAC.TabStop = False
        '
        'PTSA
        '
        Me.PTSA.BackColor = System.Drawing.Color.White
        Me.PTSA.Location = New System.Drawing.Point(198, 72)
        Me.PTSA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTSA.Name = "PTSA"
        Me.PTSA.Size = New System.Drawing.Size(22, 22)
        Me.PTSA.TabIndex = 2684
        Me.PTSA.TabStop = False
        '
        'PTSC
        '
        Me.PTSC.BackColor = System.Drawing.Color.White
        Me.PTSC.Location = New System.Drawing.Point(246, 72)
        Me.PTSC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTSC.Name = "PTSC"
        Me.PTSC.Size = New System.Drawing.Size(22, 22)
        Me.PTSC.TabIndex = 2686
        Me.PTSC.TabStop = False
        '
        'PTSE
        '
        Me.PTSE.BackColor = System.Drawing.Color.White
        Me.PTSE.Location = New System.Drawing.Point(294, 72)
        Me.PTSE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTSE.Name = "PTSE"
        Me.PTSE.Size = New System.Drawing.Size(22, 22)
        Me.PTSE.TabIndex = 2688
        Me.PTSE.TabStop = False
        '
        'PTSB
        '
        Me.PTSB.BackColor = System.Drawing.Color.White
        Me.PTSB.Location = New System.Drawing.Point(222, 72)
        Me.PTSB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTSB.Name = "PTSB"
        Me.PTSB.Size = New System.Drawing.Size(22, 22)
        Me.PTSB.TabIndex = 2685
        Me.PTSB.TabStop = False
        '
        'PTSD
        '
        Me.PTSD.BackColor = System.Drawing.Color.White
        Me.PTSD.Location = New System.Drawing.Point(270, 72)
        Me.PTSD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTSD.Name = "PTSD"
        Me.PTSD.Size = New System.Drawing.Size(22, 22)
        Me.PTSD.TabIndex = 2687
        Me.PTSD.TabStop = False
        '
        'PTDA
        '
        Me.PTDA.BackColor = System.Drawing.Color.White
        Me.PTDA.Location = New System.Drawing.Point(450, 72)
        Me.PTDA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTDA.Name = "PTDA"
        Me.PTDA.Size = New System.Drawing.Size(24, 22)
        Me.PTDA.TabIndex = 2965
        Me.PTDA.TabStop = False
        '
        'PTDB
        '
        Me.PTDB.BackColor = System.Drawing.Color.White
        Me.PTDB.Location = New System.Drawing.Point(480, 72)
        Me.PTDB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTDB.Name = "PTDB"
        Me.PTDB.Size = New System.Drawing.Size(24, 22)
        Me.PTDB.TabIndex = 2966
        Me.PTDB.TabStop = False
        '
        'PTDC
        '
        Me.PTDC.BackColor = System.Drawing.Color.White
        Me.PTDC.Location = New System.Drawing.Point(510, 72)
        Me.PTDC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTDC.Name = "PTDC"
        Me.PTDC.Size = New System.Drawing.Size(24, 22)
        Me.PTDC.TabIndex = 2967
        Me.PTDC.TabStop = False
        '
        'CMPL
        '
        Me.CMPL.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMPL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyColorToolStripMenuItem, Me.PasteColorToolStripMenuItem})
        Me.CMPL.Name = "CMPD"
        Me.CMPL.Size = New System.Drawing.Size(135, 48)
        '
        'CopyColorToolStripMenuItem
        '
        Me.CopyColorToolStripMenuItem.Name = "CopyColorToolStripMenuItem"
        Me.CopyColorToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.CopyColorToolStripMenuItem.Text = "Copy Color"
        '
        'PasteColorToolStripMenuItem
        '
        Me.PasteColorToolStripMenuItem.Name = "PasteColorToolStripMenuItem"
        Me.PasteColorToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.PasteColorToolStripMenuItem.Text = "Paste Color"
        '
        'PTTA
        '
        Me.PTTA.BackColor = System.Drawing.Color.White
        Me.PTTA.Location = New System.Drawing.Point(336, 72)
        Me.PTTA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTTA.Name = "PTTA"
        Me.PTTA.Size = New System.Drawing.Size(22, 22)
        Me.PTTA.TabIndex = 2970
        Me.PTTA.TabStop = False
        '
        'PTTD
        '
        Me.PTTD.BackColor = System.Drawing.Color.White
        Me.PTTD.Location = New System.Drawing.Point(408, 72)
        Me.PTTD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTTD.Name = "PTTD"
        Me.PTTD.Size = New System.Drawing.Size(22, 22)
        Me.PTTD.TabIndex = 2973
        Me.PTTD.TabStop = False
        '
        'PTTC
        '
        Me.PTTC.BackColor = System.Drawing.Color.White
        Me.PTTC.Location = New System.Drawing.Point(384, 72)
        Me.PTTC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTTC.Name = "PTTC"
        Me.PTTC.Size = New System.Drawing.Size(22, 22)
        Me.PTTC.TabIndex = 2972
        Me.PTTC.TabStop = False
        '
        'PTTB
        '
        Me.PTTB.BackColor = System.Drawing.Color.White
        Me.PTTB.Location = New System.Drawing.Point(360, 72)
        Me.PTTB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTTB.Name = "PTTB"
        Me.PTTB.Size = New System.Drawing.Size(22, 22)
        Me.PTTB.TabIndex = 2971
        Me.PTTB.TabStop = False
        '
        'TCOA
        '
        Me.TCOA.BackColor = System.Drawing.Color.White
        Me.TCOA.ContextMenuStrip = Me.CMPL
        Me.TCOA.Location = New System.Drawing.Point(558, 72)
        Me.TCOA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TCOA.Name = "TCOA"
        Me.TCOA.Size = New System.Drawing.Size(21, 21)
        Me.TCOA.TabIndex = 2969
        Me.TCOA.TabStop = False
        '
        'PSLA
        '
        Me.PSLA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PSLA.BackColor = System.Drawing.Color.White
        Me.PSLA.Location = New System.Drawing.Point(24, 366)
        Me.PSLA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLA.Name = "PSLA"
        Me.PSLA.Size = New System.Drawing.Size(18, 18)
        Me.PSLA.TabIndex = 2974
        Me.PSLA.TabStop = False
        '
        'PSLC
        '
        Me.PSLC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PSLC.BackColor = System.Drawing.Color.White
        Me.PSLC.Location = New System.Drawing.Point(24, 384)
        Me.PSLC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLC.Name = "PSLC"
        Me.PSLC.Size = New System.Drawing.Size(18, 18)
        Me.PSLC.TabIndex = 2975
        Me.PSLC.TabStop = False
        '
        'frmText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(616, 410)
        Me.Controls.Add(Me.PTTD)
        Me.Controls.Add(Me.PTTA)
        Me.Controls.Add(Me.PTAF)
        Me.Controls.Add(Me.PTTC)
        Me.Controls.Add(Me.PTTB)
        Me.Controls.Add(Me.PTSA)
        Me.Controls.Add(Me.PTSE)
        Me.Controls.Add(Me.PTSC)
        Me.Controls.Add(Me.PTAE)
        Me.Controls.Add(Me.PTDC)
        Me.Controls.Add(Me.PTAA)
        Me.Controls.Add(Me.PSLA)
        Me.Controls.Add(Me.PSLC)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PTSB)
        Me.Controls.Add(Me.TCOA)
        Me.Controls.Add(Me.PTAB)
        Me.Controls.Add(Me.PTSD)
        Me.Controls.Add(Me.PTAD)
        Me.Controls.Add(Me.PTDB)
        Me.Controls.Add(Me.TXOB)
        Me.Controls.Add(Me.PTDA)
        Me.Controls.Add(Me.PTAC)
        Me.Controls.Add(Me.bFont)
        Me.Controls.Add(Me.bClose)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(595, 410)
        Me.Name = "frmText"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Add text"
        Me.CMTX.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.CMFO.ResumeLayout(False)
        CType(Me.PTAF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTAE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTAB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTAD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTAA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTAC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTSA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTSC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTSE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTSB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTSD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTDA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTDC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMPL.ResumeLayout(False)
        CType(Me.PTTA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTTD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTTC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTTB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TCOA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
