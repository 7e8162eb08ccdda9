<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalendar
    Inherits MetroFramework.Forms.MetroForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.IMGR = New System.Windows.Forms.PictureBox()
        Me.TmUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.PCOA = New System.Windows.Forms.PictureBox()
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PCOC = New System.Windows.Forms.PictureBox()
        Me.PCOB = New System.Windows.Forms.PictureBox()
        Me.PCOD = New System.Windows.Forms.PictureBox()
        Me.MSNU = New System.Windows.Forms.MenuStrip()
        Me.GroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChowYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChowCurrentDateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowCurrentWeekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowCalendarMonthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResetSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MakeTransparentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MakeSquadBloksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MakeRoundBloksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.YearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PCOE = New System.Windows.Forms.PictureBox()
        Me.BlockTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.bClose = New System.Windows.Forms.Button()
        Me.bFont = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CMFO = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyFontnameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyFontsizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyFontnameAndFontsizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.PasteFontnameOrFontsizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PTDB = New System.Windows.Forms.PictureBox()
        Me.PTDA = New System.Windows.Forms.PictureBox()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.IMGR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMPL.SuspendLayout()
        CType(Me.PCOC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MSNU.SuspendLayout()
        CType(Me.PCOE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMFO.SuspendLayout()
        CType(Me.PTDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTDA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IMGR
        '
        Me.IMGR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.IMGR.Location = New System.Drawing.Point(6, 54)
        Me.IMGR.Name = "IMGR"
        Me.IMGR.Size = New System.Drawing.Size(468, 238)
        Me.IMGR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.IMGR.TabIndex = 2906
        Me.IMGR.TabStop = False
        '
        'TmUpdate
        '
        '
        'PCOA
        '
        Me.PCOA.BackColor = System.Drawing.Color.White
        Me.PCOA.ContextMenuStrip = Me.CMPL
        Me.PCOA.Location = New System.Drawing.Point(0, 318)
        Me.PCOA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOA.Name = "PCOA"
        Me.PCOA.Size = New System.Drawing.Size(21, 21)
        Me.PCOA.TabIndex = 2916
        Me.PCOA.TabStop = False
        Me.PCOA.Visible = False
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
        'PCOC
        '
        Me.PCOC.BackColor = System.Drawing.Color.White
        Me.PCOC.ContextMenuStrip = Me.CMPL
        Me.PCOC.Location = New System.Drawing.Point(444, 30)
        Me.PCOC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOC.Name = "PCOC"
        Me.PCOC.Size = New System.Drawing.Size(21, 21)
        Me.PCOC.TabIndex = 2918
        Me.PCOC.TabStop = False
        '
        'PCOB
        '
        Me.PCOB.BackColor = System.Drawing.Color.White
        Me.PCOB.ContextMenuStrip = Me.CMPL
        Me.PCOB.Location = New System.Drawing.Point(420, 30)
        Me.PCOB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOB.Name = "PCOB"
        Me.PCOB.Size = New System.Drawing.Size(21, 21)
        Me.PCOB.TabIndex = 2917
        Me.PCOB.TabStop = False
        '
        'PCOD
        '
        Me.PCOD.BackColor = System.Drawing.Color.White
        Me.PCOD.ContextMenuStrip = Me.CMPL
        Me.PCOD.Location = New System.Drawing.Point(468, 30)
        Me.PCOD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOD.Name = "PCOD"
        Me.PCOD.Size = New System.Drawing.Size(21, 21)
        Me.PCOD.TabIndex = 2919
        Me.PCOD.TabStop = False
        '
        'MSNU
        '
        Me.MSNU.BackColor = System.Drawing.Color.White
        Me.MSNU.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GroupToolStripMenuItem, Me.CalendarToolStripMenuItem, Me.YearToolStripMenuItem})
        Me.MSNU.Location = New System.Drawing.Point(20, 30)
        Me.MSNU.Name = "MSNU"
        Me.MSNU.Size = New System.Drawing.Size(473, 24)
        Me.MSNU.TabIndex = 2936
        Me.MSNU.Text = "MenuStrip1"
        '
        'GroupToolStripMenuItem
        '
        Me.GroupToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenImageToolStripMenuItem, Me.RemoveImageToolStripMenuItem, Me.ToolStripMenuItem8, Me.ChowYearToolStripMenuItem, Me.ChowCurrentDateToolStripMenuItem, Me.ShowCurrentWeekToolStripMenuItem, Me.ShowCalendarMonthToolStripMenuItem, Me.ToolStripMenuItem1, Me.ResetSettingsToolStripMenuItem, Me.MakeTransparentToolStripMenuItem, Me.MakeSquadBloksToolStripMenuItem, Me.MakeRoundBloksToolStripMenuItem, Me.ToolStripMenuItem9, Me.CloseToolStripMenuItem})
        Me.GroupToolStripMenuItem.Name = "GroupToolStripMenuItem"
        Me.GroupToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.GroupToolStripMenuItem.Text = "Group"
        '
        'OpenImageToolStripMenuItem
        '
        Me.OpenImageToolStripMenuItem.Name = "OpenImageToolStripMenuItem"
        Me.OpenImageToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenImageToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.OpenImageToolStripMenuItem.Text = "Open Background..."
        '
        'RemoveImageToolStripMenuItem
        '
        Me.RemoveImageToolStripMenuItem.Name = "RemoveImageToolStripMenuItem"
        Me.RemoveImageToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.RemoveImageToolStripMenuItem.Text = "Remove Background"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(219, 6)
        '
        'ChowYearToolStripMenuItem
        '
        Me.ChowYearToolStripMenuItem.Name = "ChowYearToolStripMenuItem"
        Me.ChowYearToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.ChowYearToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ChowYearToolStripMenuItem.Text = "Show Calendar Year"
        '
        'ChowCurrentDateToolStripMenuItem
        '
        Me.ChowCurrentDateToolStripMenuItem.Name = "ChowCurrentDateToolStripMenuItem"
        Me.ChowCurrentDateToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.ChowCurrentDateToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ChowCurrentDateToolStripMenuItem.Text = "Show Current Date"
        '
        'ShowCurrentWeekToolStripMenuItem
        '
        Me.ShowCurrentWeekToolStripMenuItem.Name = "ShowCurrentWeekToolStripMenuItem"
        Me.ShowCurrentWeekToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ShowCurrentWeekToolStripMenuItem.Text = "Show Calendar Weeks"
        '
        'ShowCalendarMonthToolStripMenuItem
        '
        Me.ShowCalendarMonthToolStripMenuItem.Name = "ShowCalendarMonthToolStripMenuItem"
        Me.ShowCalendarMonthToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ShowCalendarMonthToolStripMenuItem.Text = "Show Current Month"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(219, 6)
        '
        'ResetSettingsToolStripMenuItem
        '
        Me.ResetSettingsToolStripMenuItem.Name = "ResetSettingsToolStripMenuItem"
        Me.ResetSettingsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ResetSettingsToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ResetSettingsToolStripMenuItem.Text = "Default Settings..."
        '
        'MakeTransparentToolStripMenuItem
        '
        Me.MakeTransparentToolStripMenuItem.Name = "MakeTransparentToolStripMenuItem"
        Me.MakeTransparentToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.MakeTransparentToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.MakeTransparentToolStripMenuItem.Text = "Make Transparent"
        '
        'MakeSquadBloksToolStripMenuItem
        '
        Me.MakeSquadBloksToolStripMenuItem.Name = "MakeSquadBloksToolStripMenuItem"
        Me.MakeSquadBloksToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.MakeSquadBloksToolStripMenuItem.Text = "Make Squad Bloks"
        '
        'MakeRoundBloksToolStripMenuItem
        '
        Me.MakeRoundBloksToolStripMenuItem.Name = "MakeRoundBloksToolStripMenuItem"
        Me.MakeRoundBloksToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.MakeRoundBloksToolStripMenuItem.Text = "Make Round Bloks"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(219, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'CalendarToolStripMenuItem
        '
        Me.CalendarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ThisMonthToolStripMenuItem, Me.ToolStripMenuItem2, Me.AddJanuaryToolStripMenuItem, Me.AddFebruaryToolStripMenuItem, Me.AddMarchToolStripMenuItem, Me.ToolStripMenuItem3, Me.AddAprilToolStripMenuItem, Me.AddMayToolStripMenuItem, Me.AddJuneToolStripMenuItem, Me.ToolStripMenuItem5, Me.AddJulyToolStripMenuItem, Me.AddAugustToolStripMenuItem, Me.AddSeptemberToolStripMenuItem, Me.ToolStripMenuItem4, Me.AddOctoberToolStripMenuItem, Me.AddNovemberToolStripMenuItem, Me.AddDecemberToolStripMenuItem})
        Me.CalendarToolStripMenuItem.Name = "CalendarToolStripMenuItem"
        Me.CalendarToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.CalendarToolStripMenuItem.Text = "Calendar"
        '
        'ThisMonthToolStripMenuItem
        '
        Me.ThisMonthToolStripMenuItem.Name = "ThisMonthToolStripMenuItem"
        Me.ThisMonthToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.ThisMonthToolStripMenuItem.Text = "This Month"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(153, 6)
        '
        'AddJanuaryToolStripMenuItem
        '
        Me.AddJanuaryToolStripMenuItem.Name = "AddJanuaryToolStripMenuItem"
        Me.AddJanuaryToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AddJanuaryToolStripMenuItem.Text = "Add January"
        '
        'AddFebruaryToolStripMenuItem
        '
        Me.AddFebruaryToolStripMenuItem.Name = "AddFebruaryToolStripMenuItem"
        Me.AddFebruaryToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AddFebruaryToolStripMenuItem.Text = "Add February"
        '
        'AddMarchToolStripMenuItem
        '
        Me.AddMarchToolStripMenuItem.Name = "AddMarchToolStripMenuItem"
        Me.AddMarchToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AddMarchToolStripMenuItem.Text = "Add March"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(153, 6)
        '
        'AddAprilToolStripMenuItem
        '
        Me.AddAprilToolStripMenuItem.Name = "AddAprilToolStripMenuItem"
        Me.AddAprilToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AddAprilToolStripMenuItem.Text = "Add April"
        '
        'AddMayToolStripMenuItem
        '
        Me.AddMayToolStripMenuItem.Name = "AddMayToolStripMenuItem"
        Me.AddMayToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AddMayToolStripMenuItem.Text = "Add May"
        '
        'AddJuneToolStripMenuItem
        '
        Me.AddJuneToolStripMenuItem.Name = "AddJuneToolStripMenuItem"
        Me.AddJuneToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AddJuneToolStripMenuItem.Text = "Add June"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(153, 6)
        '
        'AddJulyToolStripMenuItem
        '
        Me.AddJulyToolStripMenuItem.Name = "AddJulyToolStripMenuItem"
        Me.AddJulyToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AddJulyToolStripMenuItem.Text = "Add July"
        '
        'AddAugustToolStripMenuItem
        '
        Me.AddAugustToolStripMenuItem.Name = "AddAugustToolStripMenuItem"
        Me.AddAugustToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AddAugustToolStripMenuItem.Text = "Add August"
        '
        'AddSeptemberToolStripMenuItem
        '
        Me.AddSeptemberToolStripMenuItem.Name = "AddSeptemberToolStripMenuItem"
        Me.AddSeptemberToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AddSeptemberToolStripMenuItem.Text = "Add September"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(153, 6)
        '
        'AddOctoberToolStripMenuItem
        '
        Me.AddOctoberToolStripMenuItem.Name = "AddOctoberToolStripMenuItem"
        Me.AddOctoberToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AddOctoberToolStripMenuItem.Text = "Add October"
        '
        'AddNovemberToolStripMenuItem
        '
        Me.AddNovemberToolStripMenuItem.Name = "AddNovemberToolStripMenuItem"
        Me.AddNovemberToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AddNovemberToolStripMenuItem.Text = "Add November"
        '
        'AddDecemberToolStripMenuItem
        '
        Me.AddDecemberToolStripMenuItem.Name = "AddDecemberToolStripMenuItem"
        Me.AddDecemberToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AddDecemberToolStripMenuItem.Text = "Add December"
        '
        'YearToolStripMenuItem
        '
        Me.YearToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem11, Me.ToolStripMenuItem10, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.ToolStripMenuItem18, Me.ToolStripMenuItem15, Me.ToolStripMenuItem16, Me.ToolStripMenuItem17, Me.ToolStripMenuItem7})
        Me.YearToolStripMenuItem.Name = "YearToolStripMenuItem"
        Me.YearToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.YearToolStripMenuItem.Text = "Year"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem11.Text = "2009"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(149, 6)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem12.Text = "2010"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem13.Text = "2011"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem14.Text = "2012"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(149, 6)
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem15.Text = "2013"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem16.Text = "2014"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem17.Text = "2015"
        '
        'PCOE
        '
        Me.PCOE.BackColor = System.Drawing.Color.White
        Me.PCOE.ContextMenuStrip = Me.CMPL
        Me.PCOE.Location = New System.Drawing.Point(396, 30)
        Me.PCOE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOE.Name = "PCOE"
        Me.PCOE.Size = New System.Drawing.Size(21, 21)
        Me.PCOE.TabIndex = 2940
        Me.PCOE.TabStop = False
        '
        'BlockTip
        '
        Me.BlockTip.OwnerDraw = True
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(415, 316)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(78, 24)
        Me.bClose.TabIndex = 2947
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'bFont
        '
        Me.bFont.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bFont.Location = New System.Drawing.Point(327, 316)
        Me.bFont.Name = "bFont"
        Me.bFont.Size = New System.Drawing.Size(78, 24)
        Me.bFont.TabIndex = 2948
        Me.bFont.Text = "Select..."
        Me.bFont.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.ContextMenuStrip = Me.CMFO
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(24, 316)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(198, 22)
        Me.Label1.TabIndex = 2965
        Me.Label1.Text = "Fontname  12  pt"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'PTDB
        '
        Me.PTDB.BackColor = System.Drawing.Color.White
        Me.PTDB.Location = New System.Drawing.Point(270, 318)
        Me.PTDB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTDB.Name = "PTDB"
        Me.PTDB.Size = New System.Drawing.Size(24, 22)
        Me.PTDB.TabIndex = 2969
        Me.PTDB.TabStop = False
        '
        'PTDA
        '
        Me.PTDA.BackColor = System.Drawing.Color.White
        Me.PTDA.Location = New System.Drawing.Point(240, 318)
        Me.PTDA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTDA.Name = "PTDA"
        Me.PTDA.Size = New System.Drawing.Size(24, 22)
        Me.PTDA.TabIndex = 2968
        Me.PTDA.TabStop = False
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem7.Text = "2017"
        '
        'frmCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 353)
        Me.Controls.Add(Me.PTDB)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PTDA)
        Me.Controls.Add(Me.bFont)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.PCOE)
        Me.Controls.Add(Me.PCOA)
        Me.Controls.Add(Me.PCOB)
        Me.Controls.Add(Me.PCOC)
        Me.Controls.Add(Me.PCOD)
        Me.Controls.Add(Me.MSNU)
        Me.Controls.Add(Me.IMGR)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalendar"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        CType(Me.IMGR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMPL.ResumeLayout(False)
        CType(Me.PCOC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MSNU.ResumeLayout(False)
        Me.MSNU.PerformLayout()
        CType(Me.PCOE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMFO.ResumeLayout(False)
        CType(Me.PTDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTDA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents IMGR As System.Windows.Forms.PictureBox
    Friend WithEvents TmUpdate As System.Windows.Forms.Timer
    Friend WithEvents PCOA As System.Windows.Forms.PictureBox
    Friend WithEvents PCOC As System.Windows.Forms.PictureBox
    Friend WithEvents PCOB As System.Windows.Forms.PictureBox
    Friend WithEvents PCOD As System.Windows.Forms.PictureBox
    Friend WithEvents MSNU As System.Windows.Forms.MenuStrip
    Friend WithEvents GroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalendarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThisMonthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddJanuaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddFebruaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddMarchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddAprilToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddMayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddJuneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddJulyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddAugustToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddSeptemberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddOctoberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddNovemberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddDecemberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowCurrentWeekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChowCurrentDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MakeTransparentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeSquadBloksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeRoundBloksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChowYearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PCOE As System.Windows.Forms.PictureBox
    Friend WithEvents BlockTip As System.Windows.Forms.ToolTip
    Friend WithEvents ResetSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowCalendarMonthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents bFont As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents YearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PTDB As System.Windows.Forms.PictureBox
    Friend WithEvents PTDA As System.Windows.Forms.PictureBox
    Friend WithEvents CMFO As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyFontnameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyFontsizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyFontnameAndFontsizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PasteFontnameOrFontsizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
End Class
