Partial Class uShape
    Inherits System.Windows.Forms.UserControl

    'NOTA: La procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MSNU = New System.Windows.Forms.MenuStrip()
        Me.GroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddShapeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrawStrokeShapeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.FreehandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreehandAddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator()
        Me.FreehandLockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreehandUnlockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyPointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PastePointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.FreehandAddPointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreehandResumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.FreehandEditingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreehandRemovePointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StitchSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StitchSize2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StitchSize4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StitchSize6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StitchSize8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.StitchSize10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StitchSize12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StitchSize14ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.StitchSize16ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StitchSize18ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StitchSize20ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.FreehandOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreehandSaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.FreehandConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreehandDrawAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreehandDrawAsLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreehandDrawAsCurveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreehandDrawAsRectangleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreehandDrawAsEllipseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.FreehandGridfitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreehandShowDistanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SP01ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SP02ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SP03ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SP17ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.SP04ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SP05ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SP06ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SP18ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SP07ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SP08ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SP09ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.SP10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SP11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SP12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.SP13ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SP14ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SP16ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.SP19ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SP15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalendarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThisMonthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddJanuaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddFebruaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMarchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddAprilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddJuneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddJulyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddAugustToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddSeptemberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddOctoberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddNovemberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddDecemberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalendarSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SN01ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SN02ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SN03ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SN04ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SN05ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SN06ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PAEN = New System.Windows.Forms.Panel()
        Me.PTEM = New System.Windows.Forms.PictureBox()
        Me.TmScroll = New System.Windows.Forms.Timer(Me.components)
        Me.TmFocus = New System.Windows.Forms.Timer(Me.components)
        Me.BlockTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PSLA = New System.Windows.Forms.PictureBox()
        Me.PSLC = New System.Windows.Forms.PictureBox()
        Me.MSNU.SuspendLayout()
        Me.PAEN.SuspendLayout()
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MSNU
        '
        Me.MSNU.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.MSNU.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GroupToolStripMenuItem, Me.CalendarToolStripMenuItem, Me.InsertTextToolStripMenuItem})
        Me.MSNU.Location = New System.Drawing.Point(0, 0)
        Me.MSNU.Name = "MSNU"
        Me.MSNU.Size = New System.Drawing.Size(597, 24)
        Me.MSNU.TabIndex = 2761
        Me.MSNU.Text = "MenuStrip1"
        '
        'GroupToolStripMenuItem
        '
        Me.GroupToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddShapeToolStripMenuItem, Me.DrawStrokeShapeToolStripMenuItem, Me.ToolStripMenuItem13, Me.FreehandToolStripMenuItem, Me.ToolStripMenuItem6, Me.SP01ToolStripMenuItem, Me.SP02ToolStripMenuItem, Me.SP03ToolStripMenuItem, Me.SP17ToolStripMenuItem, Me.ToolStripMenuItem7, Me.SP04ToolStripMenuItem, Me.SP05ToolStripMenuItem, Me.SP06ToolStripMenuItem, Me.SP18ToolStripMenuItem, Me.ToolStripMenuItem8, Me.SP07ToolStripMenuItem, Me.SP08ToolStripMenuItem, Me.SP09ToolStripMenuItem, Me.ToolStripMenuItem10, Me.SP10ToolStripMenuItem, Me.SP11ToolStripMenuItem, Me.SP12ToolStripMenuItem, Me.ToolStripMenuItem9, Me.SP13ToolStripMenuItem, Me.SP14ToolStripMenuItem, Me.SP16ToolStripMenuItem, Me.ToolStripMenuItem11, Me.SP19ToolStripMenuItem, Me.SP15ToolStripMenuItem})
        Me.GroupToolStripMenuItem.Name = "GroupToolStripMenuItem"
        Me.GroupToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.GroupToolStripMenuItem.Text = "Group"
        Me.GroupToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AddShapeToolStripMenuItem
        '
        Me.AddShapeToolStripMenuItem.Name = "AddShapeToolStripMenuItem"
        Me.AddShapeToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.AddShapeToolStripMenuItem.Text = "Add Shape..."
        '
        'DrawStrokeShapeToolStripMenuItem
        '
        Me.DrawStrokeShapeToolStripMenuItem.Name = "DrawStrokeShapeToolStripMenuItem"
        Me.DrawStrokeShapeToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.DrawStrokeShapeToolStripMenuItem.Text = "Rubberband Shape"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(171, 6)
        '
        'FreehandToolStripMenuItem
        '
        Me.FreehandToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FreehandAddToolStripMenuItem, Me.ToolStripMenuItem22, Me.FreehandLockToolStripMenuItem, Me.FreehandUnlockToolStripMenuItem, Me.ToolStripMenuItem16, Me.CopyPointToolStripMenuItem, Me.PastePointToolStripMenuItem, Me.ToolStripMenuItem21, Me.FreehandAddPointToolStripMenuItem, Me.FreehandResumeToolStripMenuItem, Me.ToolStripMenuItem15, Me.FreehandEditingToolStripMenuItem, Me.FreehandRemovePointToolStripMenuItem, Me.StitchSizeToolStripMenuItem, Me.ToolStripMenuItem14, Me.FreehandOpenToolStripMenuItem, Me.FreehandSaveAsToolStripMenuItem, Me.ToolStripMenuItem18, Me.FreehandConnectToolStripMenuItem, Me.FreehandDrawAsToolStripMenuItem, Me.ToolStripMenuItem19, Me.FreehandGridfitToolStripMenuItem, Me.FreehandShowDistanceToolStripMenuItem})
        Me.FreehandToolStripMenuItem.Name = "FreehandToolStripMenuItem"
        Me.FreehandToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.FreehandToolStripMenuItem.Text = "Freehand"
        '
        'FreehandAddToolStripMenuItem
        '
        Me.FreehandAddToolStripMenuItem.Name = "FreehandAddToolStripMenuItem"
        Me.FreehandAddToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FreehandAddToolStripMenuItem.Text = "Add New Freehand"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(173, 6)
        '
        'FreehandLockToolStripMenuItem
        '
        Me.FreehandLockToolStripMenuItem.Name = "FreehandLockToolStripMenuItem"
        Me.FreehandLockToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FreehandLockToolStripMenuItem.Text = "Lock Freehand..."
        '
        'FreehandUnlockToolStripMenuItem
        '
        Me.FreehandUnlockToolStripMenuItem.Name = "FreehandUnlockToolStripMenuItem"
        Me.FreehandUnlockToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FreehandUnlockToolStripMenuItem.Text = "Unlock Freehand"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(173, 6)
        '
        'CopyPointToolStripMenuItem
        '
        Me.CopyPointToolStripMenuItem.Name = "CopyPointToolStripMenuItem"
        Me.CopyPointToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyPointToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.CopyPointToolStripMenuItem.Text = "Copy Point"
        '
        'PastePointToolStripMenuItem
        '
        Me.PastePointToolStripMenuItem.Name = "PastePointToolStripMenuItem"
        Me.PastePointToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PastePointToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.PastePointToolStripMenuItem.Text = "Paste Point"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(173, 6)
        '
        'FreehandAddPointToolStripMenuItem
        '
        Me.FreehandAddPointToolStripMenuItem.Name = "FreehandAddPointToolStripMenuItem"
        Me.FreehandAddPointToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FreehandAddPointToolStripMenuItem.Text = "Add New Point"
        '
        'FreehandResumeToolStripMenuItem
        '
        Me.FreehandResumeToolStripMenuItem.Name = "FreehandResumeToolStripMenuItem"
        Me.FreehandResumeToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FreehandResumeToolStripMenuItem.Text = "Resume Drawing"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(173, 6)
        '
        'FreehandEditingToolStripMenuItem
        '
        Me.FreehandEditingToolStripMenuItem.Name = "FreehandEditingToolStripMenuItem"
        Me.FreehandEditingToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.FreehandEditingToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FreehandEditingToolStripMenuItem.Text = "Point Editing..."
        '
        'FreehandRemovePointToolStripMenuItem
        '
        Me.FreehandRemovePointToolStripMenuItem.Name = "FreehandRemovePointToolStripMenuItem"
        Me.FreehandRemovePointToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FreehandRemovePointToolStripMenuItem.Text = "Remove Point..."
        '
        'StitchSizeToolStripMenuItem
        '
        Me.StitchSizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StitchSize2ToolStripMenuItem, Me.StitchSize4ToolStripMenuItem, Me.StitchSize6ToolStripMenuItem, Me.StitchSize8ToolStripMenuItem, Me.ToolStripMenuItem17, Me.StitchSize10ToolStripMenuItem, Me.StitchSize12ToolStripMenuItem, Me.StitchSize14ToolStripMenuItem, Me.ToolStripMenuItem20, Me.StitchSize16ToolStripMenuItem, Me.StitchSize18ToolStripMenuItem, Me.StitchSize20ToolStripMenuItem})
        Me.StitchSizeToolStripMenuItem.Name = "StitchSizeToolStripMenuItem"
        Me.StitchSizeToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.StitchSizeToolStripMenuItem.Text = "Point Distance"
        '
        'StitchSize2ToolStripMenuItem
        '
        Me.StitchSize2ToolStripMenuItem.Name = "StitchSize2ToolStripMenuItem"
        Me.StitchSize2ToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.StitchSize2ToolStripMenuItem.Text = "Distance 2"
        '
        'StitchSize4ToolStripMenuItem
        '
        Me.StitchSize4ToolStripMenuItem.Name = "StitchSize4ToolStripMenuItem"
        Me.StitchSize4ToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.StitchSize4ToolStripMenuItem.Text = "Distance 4"
        '
        'StitchSize6ToolStripMenuItem
        '
        Me.StitchSize6ToolStripMenuItem.Name = "StitchSize6ToolStripMenuItem"
        Me.StitchSize6ToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.StitchSize6ToolStripMenuItem.Text = "Distance 6"
        '
        'StitchSize8ToolStripMenuItem
        '
        Me.StitchSize8ToolStripMenuItem.Checked = True
        Me.StitchSize8ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StitchSize8ToolStripMenuItem.Name = "StitchSize8ToolStripMenuItem"
        Me.StitchSize8ToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.StitchSize8ToolStripMenuItem.Text = "Distance 8"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(131, 6)
        '
        'StitchSize10ToolStripMenuItem
        '
        Me.StitchSize10ToolStripMenuItem.Name = "StitchSize10ToolStripMenuItem"
        Me.StitchSize10ToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.StitchSize10ToolStripMenuItem.Text = "Distance 10"
        '
        'StitchSize12ToolStripMenuItem
        '
        Me.StitchSize12ToolStripMenuItem.Name = "StitchSize12ToolStripMenuItem"
        Me.StitchSize12ToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.StitchSize12ToolStripMenuItem.Text = "Distance 12"
        '
        'StitchSize14ToolStripMenuItem
        '
        Me.StitchSize14ToolStripMenuItem.Name = "StitchSize14ToolStripMenuItem"
        Me.StitchSize14ToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.StitchSize14ToolStripMenuItem.Text = "Distance 14"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(131, 6)
        '
        'StitchSize16ToolStripMenuItem
        '
        Me.StitchSize16ToolStripMenuItem.Name = "StitchSize16ToolStripMenuItem"
        Me.StitchSize16ToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.StitchSize16ToolStripMenuItem.Text = "Distance 16"
        '
        'StitchSize18ToolStripMenuItem
        '
        Me.StitchSize18ToolStripMenuItem.Name = "StitchSize18ToolStripMenuItem"
        Me.StitchSize18ToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.StitchSize18ToolStripMenuItem.Text = "Distance 18"
        '
        'StitchSize20ToolStripMenuItem
        '
        Me.StitchSize20ToolStripMenuItem.Name = "StitchSize20ToolStripMenuItem"
        Me.StitchSize20ToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.StitchSize20ToolStripMenuItem.Text = "Distance 20"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(173, 6)
        '
        'FreehandOpenToolStripMenuItem
        '
        Me.FreehandOpenToolStripMenuItem.Name = "FreehandOpenToolStripMenuItem"
        Me.FreehandOpenToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FreehandOpenToolStripMenuItem.Text = "Open Freehand File"
        '
        'FreehandSaveAsToolStripMenuItem
        '
        Me.FreehandSaveAsToolStripMenuItem.Name = "FreehandSaveAsToolStripMenuItem"
        Me.FreehandSaveAsToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FreehandSaveAsToolStripMenuItem.Text = "Save Freehand As"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(173, 6)
        '
        'FreehandConnectToolStripMenuItem
        '
        Me.FreehandConnectToolStripMenuItem.Name = "FreehandConnectToolStripMenuItem"
        Me.FreehandConnectToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FreehandConnectToolStripMenuItem.Text = "Close Figure"
        '
        'FreehandDrawAsToolStripMenuItem
        '
        Me.FreehandDrawAsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FreehandDrawAsLineToolStripMenuItem, Me.FreehandDrawAsCurveToolStripMenuItem, Me.FreehandDrawAsRectangleToolStripMenuItem, Me.FreehandDrawAsEllipseToolStripMenuItem})
        Me.FreehandDrawAsToolStripMenuItem.Name = "FreehandDrawAsToolStripMenuItem"
        Me.FreehandDrawAsToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FreehandDrawAsToolStripMenuItem.Text = "Architecture"
        '
        'FreehandDrawAsLineToolStripMenuItem
        '
        Me.FreehandDrawAsLineToolStripMenuItem.Checked = True
        Me.FreehandDrawAsLineToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FreehandDrawAsLineToolStripMenuItem.Name = "FreehandDrawAsLineToolStripMenuItem"
        Me.FreehandDrawAsLineToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.FreehandDrawAsLineToolStripMenuItem.Text = "Line"
        '
        'FreehandDrawAsCurveToolStripMenuItem
        '
        Me.FreehandDrawAsCurveToolStripMenuItem.Name = "FreehandDrawAsCurveToolStripMenuItem"
        Me.FreehandDrawAsCurveToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.FreehandDrawAsCurveToolStripMenuItem.Text = "Curve"
        '
        'FreehandDrawAsRectangleToolStripMenuItem
        '
        Me.FreehandDrawAsRectangleToolStripMenuItem.Name = "FreehandDrawAsRectangleToolStripMenuItem"
        Me.FreehandDrawAsRectangleToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.FreehandDrawAsRectangleToolStripMenuItem.Text = "Rectangle"
        '
        'FreehandDrawAsEllipseToolStripMenuItem
        '
        Me.FreehandDrawAsEllipseToolStripMenuItem.Name = "FreehandDrawAsEllipseToolStripMenuItem"
        Me.FreehandDrawAsEllipseToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.FreehandDrawAsEllipseToolStripMenuItem.Text = "Ellipse"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(173, 6)
        '
        'FreehandGridfitToolStripMenuItem
        '
        Me.FreehandGridfitToolStripMenuItem.Name = "FreehandGridfitToolStripMenuItem"
        Me.FreehandGridfitToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FreehandGridfitToolStripMenuItem.Text = "Point to Gridfit..."
        '
        'FreehandShowDistanceToolStripMenuItem
        '
        Me.FreehandShowDistanceToolStripMenuItem.Name = "FreehandShowDistanceToolStripMenuItem"
        Me.FreehandShowDistanceToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.FreehandShowDistanceToolStripMenuItem.Text = "Show Distance"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(171, 6)
        '
        'SP01ToolStripMenuItem
        '
        Me.SP01ToolStripMenuItem.Checked = True
        Me.SP01ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SP01ToolStripMenuItem.Name = "SP01ToolStripMenuItem"
        Me.SP01ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP01ToolStripMenuItem.Text = "Standard"
        '
        'SP02ToolStripMenuItem
        '
        Me.SP02ToolStripMenuItem.Name = "SP02ToolStripMenuItem"
        Me.SP02ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP02ToolStripMenuItem.Text = "Rectangle"
        '
        'SP03ToolStripMenuItem
        '
        Me.SP03ToolStripMenuItem.Name = "SP03ToolStripMenuItem"
        Me.SP03ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP03ToolStripMenuItem.Text = "Lines"
        '
        'SP17ToolStripMenuItem
        '
        Me.SP17ToolStripMenuItem.Name = "SP17ToolStripMenuItem"
        Me.SP17ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP17ToolStripMenuItem.Text = "Curved Lines"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(171, 6)
        '
        'SP04ToolStripMenuItem
        '
        Me.SP04ToolStripMenuItem.Name = "SP04ToolStripMenuItem"
        Me.SP04ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP04ToolStripMenuItem.Text = "Triangles"
        '
        'SP05ToolStripMenuItem
        '
        Me.SP05ToolStripMenuItem.Name = "SP05ToolStripMenuItem"
        Me.SP05ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP05ToolStripMenuItem.Text = "Ellipse"
        '
        'SP06ToolStripMenuItem
        '
        Me.SP06ToolStripMenuItem.Name = "SP06ToolStripMenuItem"
        Me.SP06ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP06ToolStripMenuItem.Text = "Pie's"
        '
        'SP18ToolStripMenuItem
        '
        Me.SP18ToolStripMenuItem.Name = "SP18ToolStripMenuItem"
        Me.SP18ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP18ToolStripMenuItem.Text = "Gear"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(171, 6)
        '
        'SP07ToolStripMenuItem
        '
        Me.SP07ToolStripMenuItem.Name = "SP07ToolStripMenuItem"
        Me.SP07ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP07ToolStripMenuItem.Text = "Arrows"
        '
        'SP08ToolStripMenuItem
        '
        Me.SP08ToolStripMenuItem.Name = "SP08ToolStripMenuItem"
        Me.SP08ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP08ToolStripMenuItem.Text = "Other Stuff"
        '
        'SP09ToolStripMenuItem
        '
        Me.SP09ToolStripMenuItem.Name = "SP09ToolStripMenuItem"
        Me.SP09ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP09ToolStripMenuItem.Text = "Figures"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(171, 6)
        '
        'SP10ToolStripMenuItem
        '
        Me.SP10ToolStripMenuItem.Name = "SP10ToolStripMenuItem"
        Me.SP10ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP10ToolStripMenuItem.Text = "Special"
        '
        'SP11ToolStripMenuItem
        '
        Me.SP11ToolStripMenuItem.Name = "SP11ToolStripMenuItem"
        Me.SP11ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP11ToolStripMenuItem.Text = "Animals"
        '
        'SP12ToolStripMenuItem
        '
        Me.SP12ToolStripMenuItem.Name = "SP12ToolStripMenuItem"
        Me.SP12ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP12ToolStripMenuItem.Text = "Abstract"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(171, 6)
        '
        'SP13ToolStripMenuItem
        '
        Me.SP13ToolStripMenuItem.Name = "SP13ToolStripMenuItem"
        Me.SP13ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP13ToolStripMenuItem.Text = "House Shapes"
        '
        'SP14ToolStripMenuItem
        '
        Me.SP14ToolStripMenuItem.Name = "SP14ToolStripMenuItem"
        Me.SP14ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP14ToolStripMenuItem.Text = "2D Shapes"
        '
        'SP16ToolStripMenuItem
        '
        Me.SP16ToolStripMenuItem.Name = "SP16ToolStripMenuItem"
        Me.SP16ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP16ToolStripMenuItem.Text = "Speech Bubble"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(171, 6)
        '
        'SP19ToolStripMenuItem
        '
        Me.SP19ToolStripMenuItem.Name = "SP19ToolStripMenuItem"
        Me.SP19ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP19ToolStripMenuItem.Text = "Paper Boxes"
        '
        'SP15ToolStripMenuItem
        '
        Me.SP15ToolStripMenuItem.Name = "SP15ToolStripMenuItem"
        Me.SP15ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SP15ToolStripMenuItem.Text = "Modify Shapes"
        '
        'CalendarToolStripMenuItem
        '
        Me.CalendarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ThisMonthToolStripMenuItem, Me.ToolStripMenuItem2, Me.AddJanuaryToolStripMenuItem, Me.AddFebruaryToolStripMenuItem, Me.AddMarchToolStripMenuItem, Me.ToolStripMenuItem3, Me.AddAprilToolStripMenuItem, Me.AddMayToolStripMenuItem, Me.AddJuneToolStripMenuItem, Me.ToolStripMenuItem5, Me.AddJulyToolStripMenuItem, Me.AddAugustToolStripMenuItem, Me.AddSeptemberToolStripMenuItem, Me.ToolStripMenuItem4, Me.AddOctoberToolStripMenuItem, Me.AddNovemberToolStripMenuItem, Me.AddDecemberToolStripMenuItem, Me.ToolStripMenuItem12, Me.CalendarSettingsToolStripMenuItem})
        Me.CalendarToolStripMenuItem.Name = "CalendarToolStripMenuItem"
        Me.CalendarToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.CalendarToolStripMenuItem.Text = "Calendar"
        '
        'ThisMonthToolStripMenuItem
        '
        Me.ThisMonthToolStripMenuItem.Name = "ThisMonthToolStripMenuItem"
        Me.ThisMonthToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ThisMonthToolStripMenuItem.Text = "This Month"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(163, 6)
        '
        'AddJanuaryToolStripMenuItem
        '
        Me.AddJanuaryToolStripMenuItem.Name = "AddJanuaryToolStripMenuItem"
        Me.AddJanuaryToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AddJanuaryToolStripMenuItem.Text = "Add January"
        '
        'AddFebruaryToolStripMenuItem
        '
        Me.AddFebruaryToolStripMenuItem.Name = "AddFebruaryToolStripMenuItem"
        Me.AddFebruaryToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AddFebruaryToolStripMenuItem.Text = "Add February"
        '
        'AddMarchToolStripMenuItem
        '
        Me.AddMarchToolStripMenuItem.Name = "AddMarchToolStripMenuItem"
        Me.AddMarchToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AddMarchToolStripMenuItem.Text = "Add March"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(163, 6)
        '
        'AddAprilToolStripMenuItem
        '
        Me.AddAprilToolStripMenuItem.Name = "AddAprilToolStripMenuItem"
        Me.AddAprilToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AddAprilToolStripMenuItem.Text = "Add April"
        '
        'AddMayToolStripMenuItem
        '
        Me.AddMayToolStripMenuItem.Name = "AddMayToolStripMenuItem"
        Me.AddMayToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AddMayToolStripMenuItem.Text = "Add May"
        '
        'AddJuneToolStripMenuItem
        '
        Me.AddJuneToolStripMenuItem.Name = "AddJuneToolStripMenuItem"
        Me.AddJuneToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AddJuneToolStripMenuItem.Text = "Add June"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(163, 6)
        '
        'AddJulyToolStripMenuItem
        '
        Me.AddJulyToolStripMenuItem.Name = "AddJulyToolStripMenuItem"
        Me.AddJulyToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AddJulyToolStripMenuItem.Text = "Add July"
        '
        'AddAugustToolStripMenuItem
        '
        Me.AddAugustToolStripMenuItem.Name = "AddAugustToolStripMenuItem"
        Me.AddAugustToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AddAugustToolStripMenuItem.Text = "Add August"
        '
        'AddSeptemberToolStripMenuItem
        '
        Me.AddSeptemberToolStripMenuItem.Name = "AddSeptemberToolStripMenuItem"
        Me.AddSeptemberToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AddSeptemberToolStripMenuItem.Text = "Add September"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(163, 6)
        '
        'AddOctoberToolStripMenuItem
        '
        Me.AddOctoberToolStripMenuItem.Name = "AddOctoberToolStripMenuItem"
        Me.AddOctoberToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AddOctoberToolStripMenuItem.Text = "Add October"
        '
        'AddNovemberToolStripMenuItem
        '
        Me.AddNovemberToolStripMenuItem.Name = "AddNovemberToolStripMenuItem"
        Me.AddNovemberToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AddNovemberToolStripMenuItem.Text = "Add November"
        '
        'AddDecemberToolStripMenuItem
        '
        Me.AddDecemberToolStripMenuItem.Name = "AddDecemberToolStripMenuItem"
        Me.AddDecemberToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AddDecemberToolStripMenuItem.Text = "Add December"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(163, 6)
        '
        'CalendarSettingsToolStripMenuItem
        '
        Me.CalendarSettingsToolStripMenuItem.Name = "CalendarSettingsToolStripMenuItem"
        Me.CalendarSettingsToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.CalendarSettingsToolStripMenuItem.Text = "Calendar Settings"
        '
        'InsertTextToolStripMenuItem
        '
        Me.InsertTextToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SN01ToolStripMenuItem, Me.SN02ToolStripMenuItem, Me.SN03ToolStripMenuItem, Me.ToolStripMenuItem1, Me.SN04ToolStripMenuItem, Me.SN05ToolStripMenuItem, Me.SN06ToolStripMenuItem, Me.CopyCodeToolStripMenuItem})
        Me.InsertTextToolStripMenuItem.Name = "InsertTextToolStripMenuItem"
        Me.InsertTextToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.InsertTextToolStripMenuItem.Text = "Insert"
        '
        'SN01ToolStripMenuItem
        '
        Me.SN01ToolStripMenuItem.Name = "SN01ToolStripMenuItem"
        Me.SN01ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SN01ToolStripMenuItem.Text = "Day/Month/Year"
        '
        'SN02ToolStripMenuItem
        '
        Me.SN02ToolStripMenuItem.Name = "SN02ToolStripMenuItem"
        Me.SN02ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SN02ToolStripMenuItem.Text = "Month/Day/Year"
        '
        'SN03ToolStripMenuItem
        '
        Me.SN03ToolStripMenuItem.Name = "SN03ToolStripMenuItem"
        Me.SN03ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SN03ToolStripMenuItem.Text = "Year/Month/Day"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(159, 6)
        '
        'SN04ToolStripMenuItem
        '
        Me.SN04ToolStripMenuItem.Name = "SN04ToolStripMenuItem"
        Me.SN04ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SN04ToolStripMenuItem.Text = "Standard Text"
        '
        'SN05ToolStripMenuItem
        '
        Me.SN05ToolStripMenuItem.Name = "SN05ToolStripMenuItem"
        Me.SN05ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SN05ToolStripMenuItem.Text = "Add a Textbox"
        '
        'SN06ToolStripMenuItem
        '
        Me.SN06ToolStripMenuItem.Name = "SN06ToolStripMenuItem"
        Me.SN06ToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SN06ToolStripMenuItem.Text = "Insert Check Box"
        '
        'CopyCodeToolStripMenuItem
        '
        Me.CopyCodeToolStripMenuItem.Name = "CopyCodeToolStripMenuItem"
        Me.CopyCodeToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.CopyCodeToolStripMenuItem.Text = "Copy Code"
        '
        'PAEN
        '
        Me.PAEN.BackColor = System.Drawing.Color.White
        Me.PAEN.Controls.Add(Me.PTEM)
        Me.PAEN.Location = New System.Drawing.Point(0, 42)
        Me.PAEN.Name = "PAEN"
        Me.PAEN.Size = New System.Drawing.Size(564, 240)
        Me.PAEN.TabIndex = 2758
        '
        'PTEM
        '
        Me.PTEM.BackColor = System.Drawing.Color.White
        Me.PTEM.Location = New System.Drawing.Point(6, 6)
        Me.PTEM.Name = "PTEM"
        Me.PTEM.Size = New System.Drawing.Size(210, 228)
        Me.PTEM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PTEM.TabIndex = 2691
        Me.PTEM.TabStop = False
        '
        'BlockTip
        '
        Me.BlockTip.OwnerDraw = True
        '
        'PSLA
        '
        Me.PSLA.BackColor = System.Drawing.Color.White
        Me.PSLA.Location = New System.Drawing.Point(570, 48)
        Me.PSLA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLA.Name = "PSLA"
        Me.PSLA.Size = New System.Drawing.Size(20, 20)
        Me.PSLA.TabIndex = 2759
        Me.PSLA.TabStop = False
        '
        'PSLC
        '
        Me.PSLC.BackColor = System.Drawing.Color.White
        Me.PSLC.Location = New System.Drawing.Point(570, 72)
        Me.PSLC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLC.Name = "PSLC"
        Me.PSLC.Size = New System.Drawing.Size(20, 20)
        Me.PSLC.TabIndex = 2760
        Me.PSLC.TabStop = False
        '
        'uShape
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.MSNU)
        Me.Controls.Add(Me.PAEN)
        Me.Controls.Add(Me.PSLA)
        Me.Controls.Add(Me.PSLC)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "uShape"
        Me.Size = New System.Drawing.Size(597, 310)
        Me.MSNU.ResumeLayout(False)
        Me.MSNU.PerformLayout()
        Me.PAEN.ResumeLayout(False)
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
