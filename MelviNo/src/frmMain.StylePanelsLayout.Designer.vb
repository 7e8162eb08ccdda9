Partial Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.pS02.Location = New System.Drawing.Point(30, 102)
        Me.pS02.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pS02.Name = "pS02"
        Me.pS02.Size = New System.Drawing.Size(16, 16)
        Me.pS02.TabIndex = 2742
        Me.pS02.TabStop = False
        '
        'pS01
        '
        Me.pS01.BackColor = System.Drawing.Color.White
        Me.pS01.Location = New System.Drawing.Point(12, 102)
        Me.pS01.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pS01.Name = "pS01"
        Me.pS01.Size = New System.Drawing.Size(16, 16)
        Me.pS01.TabIndex = 2741
        Me.pS01.TabStop = False
        '
        'PCOK
        '
        Me.PCOK.BackColor = System.Drawing.Color.White
        Me.PCOK.Location = New System.Drawing.Point(72, 60)
        Me.PCOK.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOK.Name = "PCOK"
        Me.PCOK.Size = New System.Drawing.Size(16, 16)
        Me.PCOK.TabIndex = 2717
        Me.PCOK.TabStop = False
        '
        'pShadow
        '
        Me.pShadow.BackColor = System.Drawing.Color.White
        Me.pShadow.Location = New System.Drawing.Point(6, 6)
        Me.pShadow.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pShadow.Name = "pShadow"
        Me.pShadow.Size = New System.Drawing.Size(16, 16)
        Me.pShadow.TabIndex = 2710
        Me.pShadow.TabStop = False
        '
        'UXTR
        '
        Me.UXTR.BackColor = System.Drawing.Color.White
        Me.UXTR.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UXTR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.UXTR.Location = New System.Drawing.Point(12, 78)
        Me.UXTR.Name = "UXTR"
        Me.UXTR.ScrollSet = 0!
        Me.UXTR.Size = New System.Drawing.Size(112, 16)
        Me.UXTR.TabIndex = 2716
        '
        'TXTR
        '
        Me.TXTR.BackColor = System.Drawing.Color.White
        Me.TXTR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXTR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TXTR.Location = New System.Drawing.Point(96, 60)
        Me.TXTR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TXTR.MaxLength = 3
        Me.TXTR.Name = "TXTR"
        Me.TXTR.Size = New System.Drawing.Size(30, 15)
        Me.TXTR.TabIndex = 2708
        Me.TXTR.Text = "0"
        Me.TXTR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 60)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 2715
        Me.Label1.Text = "Distance"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBPGB
        '
        Me.LBPGB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LBPGB.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.LBPGB.Location = New System.Drawing.Point(846, 370)
        Me.LBPGB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LBPGB.Name = "LBPGB"
        Me.LBPGB.Size = New System.Drawing.Size(90, 30)
        Me.LBPGB.TabIndex = 2742
        Me.LBPGB.TabStop = False
        '
        'LBPGA
        '
        Me.LBPGA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LBPGA.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.LBPGA.Location = New System.Drawing.Point(846, 256)
        Me.LBPGA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LBPGA.Name = "LBPGA"
        Me.LBPGA.Size = New System.Drawing.Size(90, 30)
        Me.LBPGA.TabIndex = 2741
        Me.LBPGA.TabStop = False
        '
        'PSLE
        '
        Me.PSLE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PSLE.BackColor = System.Drawing.Color.White
        Me.PSLE.ContextMenuStrip = Me.CMPL
        Me.PSLE.Location = New System.Drawing.Point(1025, 85)
        Me.PSLE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLE.Name = "PSLE"
        Me.PSLE.Size = New System.Drawing.Size(18, 18)
        Me.PSLE.TabIndex = 2684
        Me.PSLE.TabStop = False
        '
        'CMPL
        '
        Me.CMPL.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMPL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PaletteOpenToolStripMenuItem, Me.PaletteSaveToolStripMenuItem, Me.ToolStripMenuItem6, Me.PaletteCopyToolStripMenuItem, Me.PalettePasteToolStripMenuItem, Me.ToolStripMenuItem9, Me.PaletteSelectToolStripMenuItem, Me.ToolStripMenuItem10, Me.ColorFromPointToolStripMenuItem})
        Me.CMPL.Name = "CMPD"
        Me.CMPL.Size = New System.Drawing.Size(164, 154)
        '
        'PaletteOpenToolStripMenuItem
        '
        Me.PaletteOpenToolStripMenuItem.Name = "PaletteOpenToolStripMenuItem"
        Me.PaletteOpenToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.PaletteOpenToolStripMenuItem.Text = "Open Palette"
        '
        'PaletteSaveToolStripMenuItem
        '
        Me.PaletteSaveToolStripMenuItem.Name = "PaletteSaveToolStripMenuItem"
        Me.PaletteSaveToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.PaletteSaveToolStripMenuItem.Text = "Save Palette"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(160, 6)
        '
        'PaletteCopyToolStripMenuItem
        '
        Me.PaletteCopyToolStripMenuItem.Name = "PaletteCopyToolStripMenuItem"
        Me.PaletteCopyToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.PaletteCopyToolStripMenuItem.Text = "Copy Color"
        '
        'PalettePasteToolStripMenuItem
        '
        Me.PalettePasteToolStripMenuItem.Name = "PalettePasteToolStripMenuItem"
        Me.PalettePasteToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.PalettePasteToolStripMenuItem.Text = "Paste Color"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(160, 6)
        '
        'PaletteSelectToolStripMenuItem
        '
        Me.PaletteSelectToolStripMenuItem.Name = "PaletteSelectToolStripMenuItem"
        Me.PaletteSelectToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.PaletteSelectToolStripMenuItem.Text = "Color Selection"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(160, 6)
        '
        'ColorFromPointToolStripMenuItem
        '
        Me.ColorFromPointToolStripMenuItem.Name = "ColorFromPointToolStripMenuItem"
        Me.ColorFromPointToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.ColorFromPointToolStripMenuItem.Text = "Color from Point"
        '
        'PSLC
        '
        Me.PSLC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PSLC.BackColor = System.Drawing.Color.White
        Me.PSLC.ContextMenuStrip = Me.CMPD
        Me.PSLC.Location = New System.Drawing.Point(1024, 100)
        Me.PSLC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLC.Name = "PSLC"
        Me.PSLC.Size = New System.Drawing.Size(18, 18)
        Me.PSLC.TabIndex = 2683
        Me.PSLC.TabStop = False
        '
        'PSLB
        '
        Me.PSLB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PSLB.BackColor = System.Drawing.Color.White
        Me.PSLB.ContextMenuStrip = Me.CMPD
        Me.PSLB.Location = New System.Drawing.Point(1042, 84)
        Me.PSLB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLB.Name = "PSLB"
        Me.PSLB.Size = New System.Drawing.Size(18, 18)
        Me.PSLB.TabIndex = 2682
        Me.PSLB.TabStop = False
        '
        'PSLA
        '
        Me.PSLA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PSLA.BackColor = System.Drawing.Color.White
        Me.PSLA.ContextMenuStrip = Me.CMPD
        Me.PSLA.Location = New System.Drawing.Point(1024, 66)
        Me.PSLA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLA.Name = "PSLA"
        Me.PSLA.Size = New System.Drawing.Size(18, 18)
        Me.PSLA.TabIndex = 2681
        Me.PSLA.TabStop = False
        '
        'PSLD
        '
        Me.PSLD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PSLD.BackColor = System.Drawing.Color.White
        Me.PSLD.ContextMenuStrip = Me.CMPD
        Me.PSLD.Location = New System.Drawing.Point(1006, 84)
        Me.PSLD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLD.Name = "PSLD"
        Me.PSLD.Size = New System.Drawing.Size(18, 18)
        Me.PSLD.TabIndex = 2680
        Me.PSLD.TabStop = False
        '
        'PNBD
        '
        Me.PNBD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PNBD.BackColor = System.Drawing.Color.White
        Me.PNBD.ContextMenuStrip = Me.CMTM
        Me.PNBD.Controls.Add(Me.PSLE)
        Me.PNBD.Controls.Add(Me.TextBox4)
        Me.PNBD.Controls.Add(Me.TextBox2)
        Me.PNBD.Controls.Add(Me.PTIP)
        Me.PNBD.Controls.Add(Me.PVA5)
        Me.PNBD.Controls.Add(Me.PTCP)
        Me.PNBD.Controls.Add(Me.PTLI)
        Me.PNBD.Controls.Add(Me.Label14)
        Me.PNBD.Controls.Add(Me.PIMG)
        Me.PNBD.Controls.Add(Me.LBPGF)
        Me.PNBD.Controls.Add(Me.LBPGE)
        Me.PNBD.Controls.Add(Me.LBPGD)
        Me.PNBD.Controls.Add(Me.LBPGC)
        Me.PNBD.Controls.Add(Me.LBPGB)
        Me.PNBD.Controls.Add(Me.PRIS)
        Me.PNBD.Controls.Add(Me.LBPGA)
        Me.PNBD.Controls.Add(Me.PTCA)
        Me.PNBD.Controls.Add(Me.PRCL)
        Me.PNBD.Controls.Add(Me.PTLH)
        Me.PNBD.Controls.Add(Me.PTLG)
        Me.PNBD.Controls.Add(Me.PGCO)
        Me.PNBD.Controls.Add(Me.LE11)
        Me.PNBD.Controls.Add(Me.PREF)
        Me.PNBD.Controls.Add(Me.PVA8)
        Me.PNBD.Controls.Add(Me.PVA6)
        Me.PNBD.Controls.Add(Me.PVA4)
        Me.PNBD.Controls.Add(Me.PVA2)
        Me.PNBD.Controls.Add(Me.PVA1)
        Me.PNBD.Controls.Add(Me.PVA7)
        Me.PNBD.Controls.Add(Me.PVA3)
        Me.PNBD.Controls.Add(Me.PTLF)
        Me.PNBD.Controls.Add(Me.PTLC)
        Me.PNBD.Controls.Add(Me.PTLE)
        Me.PNBD.Controls.Add(Me.PTLD)
        Me.PNBD.Controls.Add(Me.PISC)
        Me.PNBD.Controls.Add(Me.LE10)
        Me.PNBD.Controls.Add(Me.PTLA)
        Me.PNBD.Controls.Add(Me.PSLD)
        Me.PNBD.Controls.Add(Me.PSLC)
        Me.PNBD.Controls.Add(Me.PSLB)
        Me.PNBD.Controls.Add(Me.PSLA)
        Me.PNBD.Controls.Add(Me.UView1)
        Me.PNBD.Controls.Add(Me.LR04)
        Me.PNBD.Controls.Add(Me.LR01)
        Me.PNBD.Controls.Add(Me.LR03)
        Me.PNBD.Controls.Add(Me.LR02)
        Me.PNBD.Controls.Add(Me.pPANB)
        Me.PNBD.Controls.Add(Me.LE09)
        Me.PNBD.Controls.Add(Me.LE08)
        Me.PNBD.Controls.Add(Me.LE07)
        Me.PNBD.Controls.Add(Me.LE06)
        Me.PNBD.Controls.Add(Me.LE01)
        Me.PNBD.Controls.Add(Me.LE05)
        Me.PNBD.Controls.Add(Me.LE02)
        Me.PNBD.Controls.Add(Me.LE04)
        Me.PNBD.Controls.Add(Me.PRISC)
        Me.PNBD.Controls.Add(Me.LE03)
        Me.PNBD.Controls.Add(Me.PEGR)
        Me.PNBD.Location = New System.Drawing.Point(12, 182)
        Me.PNBD.Name = "PNBD"
        Me.PNBD.Size = New System.Drawing.Size(1124, 484)
        Me.PNBD.TabIndex = 2600
        '
        'CMTM
        '
        Me.CMTM.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMTM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.CMTM.Name = "CMRF"
        Me.CMTM.ShowCheckMargin = True
        Me.CMTM.ShowImageMargin = False
        Me.CMTM.Size = New System.Drawing.Size(230, 26)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ExitToolStripMenuItem.Text = "Close Creative Studio"
        '
        'TextBox4
        '
        Me.TextBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TextBox4.Location = New System.Drawing.Point(1020, 6)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox4.MaxLength = 4
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(30, 15)
        Me.TextBox4.TabIndex = 2760
        Me.TextBox4.Text = "0"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox4.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(984, 6)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox2.MaxLength = 4
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(30, 15)
        Me.TextBox2.TabIndex = 2743
        Me.TextBox2.Text = "0"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox2.Visible = False
        '
        'PTIP
        '
        Me.PTIP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PTIP.BackColor = System.Drawing.Color.White
        Me.PTIP.ContextMenuStrip = Me.CMPD
        Me.PTIP.Location = New System.Drawing.Point(943, 324)
        Me.PTIP.Name = "PTIP"
        Me.PTIP.Size = New System.Drawing.Size(178, 144)
        Me.PTIP.TabIndex = 2758
        Me.PTIP.TabStop = False
        '
        'PTCP
        '
        Me.PTCP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PTCP.BackColor = System.Drawing.Color.White
        Me.PTCP.ContextMenuStrip = Me.CMPD
        Me.PTCP.Location = New System.Drawing.Point(948, 60)
        Me.PTCP.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTCP.Name = "PTCP"
        Me.PTCP.Size = New System.Drawing.Size(20, 20)
        Me.PTCP.TabIndex = 2756
        Me.PTCP.TabStop = False
        '
        'PTLI
        '
        Me.PTLI.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PTLI.BackColor = System.Drawing.Color.White
        Me.PTLI.ContextMenuStrip = Me.CMPD
        Me.PTLI.Location = New System.Drawing.Point(948, 144)
        Me.PTLI.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTLI.Name = "PTLI"
        Me.PTLI.Size = New System.Drawing.Size(20, 20)
        Me.PTLI.TabIndex = 2754
        Me.PTLI.TabStop = False
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoEllipsis = True
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(846, 270)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 16)
        Me.Label14.TabIndex = 2755
        Me.Label14.Text = "Color Variant"
        Me.Label14.Visible = False
        '
        'PIMG
        '
        Me.PIMG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PIMG.BackColor = System.Drawing.Color.White
        Me.PIMG.ContextMenuStrip = Me.CMPD
        Me.PIMG.Location = New System.Drawing.Point(996, 144)
        Me.PIMG.Name = "PIMG"
        Me.PIMG.Size = New System.Drawing.Size(80, 80)
        Me.PIMG.TabIndex = 2704
        Me.PIMG.TabStop = False
        '
        'LBPGF
        '
        Me.LBPGF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LBPGF.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.LBPGF.Location = New System.Drawing.Point(846, 442)
        Me.LBPGF.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LBPGF.Name = "LBPGF"
        Me.LBPGF.Size = New System.Drawing.Size(90, 30)
        Me.LBPGF.TabIndex = 2751
        Me.LBPGF.TabStop = False
        '
        'LBPGE
        '
        Me.LBPGE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LBPGE.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.LBPGE.Location = New System.Drawing.Point(846, 328)
        Me.LBPGE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LBPGE.Name = "LBPGE"
        Me.LBPGE.Size = New System.Drawing.Size(90, 30)
        Me.LBPGE.TabIndex = 2750
        Me.LBPGE.TabStop = False
        '
        'LBPGD
        '
        Me.LBPGD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LBPGD.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.LBPGD.Location = New System.Drawing.Point(846, 406)
        Me.LBPGD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LBPGD.Name = "LBPGD"
        Me.LBPGD.Size = New System.Drawing.Size(90, 30)
        Me.LBPGD.TabIndex = 2749
        Me.LBPGD.TabStop = False
        '
        'LBPGC
        '
        Me.LBPGC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LBPGC.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.LBPGC.Location = New System.Drawing.Point(846, 292)
        Me.LBPGC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LBPGC.Name = "LBPGC"
        Me.LBPGC.Size = New System.Drawing.Size(90, 30)
        Me.LBPGC.TabIndex = 2748
        Me.LBPGC.TabStop = False
        '
        'PRIS
        '
        Me.PRIS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PRIS.BackColor = System.Drawing.Color.White
        Me.PRIS.ContextMenuStrip = Me.CMPD
        Me.PRIS.Location = New System.Drawing.Point(1102, 56)
        Me.PRIS.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PRIS.Name = "PRIS"
        Me.PRIS.Size = New System.Drawing.Size(16, 16)
        Me.PRIS.TabIndex = 2747
        Me.PRIS.TabStop = False
        '
        'PTCA
        '
        Me.PTCA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PTCA.BackColor = System.Drawing.Color.White
        Me.PTCA.ContextMenuStrip = Me.CMPD
        Me.PTCA.Location = New System.Drawing.Point(948, 168)
        Me.PTCA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTCA.Name = "PTCA"
        Me.PTCA.Size = New System.Drawing.Size(20, 20)
        Me.PTCA.TabIndex = 2759
        Me.PTCA.TabStop = False
        '
        'PRCL
        '
        Me.PRCL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PRCL.BackColor = System.Drawing.Color.White
        Me.PRCL.ContextMenuStrip = Me.CMPD
        Me.PRCL.Location = New System.Drawing.Point(1102, 140)
        Me.PRCL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PRCL.Name = "PRCL"
        Me.PRCL.Size = New System.Drawing.Size(16, 16)
        Me.PRCL.TabIndex = 2746
        Me.PRCL.TabStop = False
        '
        'PTLH
        '
        Me.PTLH.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PTLH.BackColor = System.Drawing.Color.White
        Me.PTLH.ContextMenuStrip = Me.CMPD
        Me.PTLH.Location = New System.Drawing.Point(1092, 264)
        Me.PTLH.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTLH.Name = "PTLH"
        Me.PTLH.Size = New System.Drawing.Size(20, 20)
        Me.PTLH.TabIndex = 2742
        Me.PTLH.TabStop = False
        '
        'PTLG
        '
        Me.PTLG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PTLG.BackColor = System.Drawing.Color.White
        Me.PTLG.ContextMenuStrip = Me.CMPD
        Me.PTLG.Location = New System.Drawing.Point(1068, 264)
        Me.PTLG.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTLG.Name = "PTLG"
        Me.PTLG.Size = New System.Drawing.Size(20, 20)
        Me.PTLG.TabIndex = 2741
        Me.PTLG.TabStop = False
        '
        'PGCO
        '
        Me.PGCO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PGCO.BackColor = System.Drawing.Color.White
        Me.PGCO.ContextMenuStrip = Me.CMPD
        Me.PGCO.Location = New System.Drawing.Point(1064, 326)
        Me.PGCO.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PGCO.Name = "PGCO"
        Me.PGCO.Size = New System.Drawing.Size(16, 16)
        Me.PGCO.TabIndex = 2757
        Me.PGCO.TabStop = False
        Me.PGCO.Visible = False
        '
        'LE11
        '
        Me.LE11.AutoEllipsis = True
        Me.LE11.BackColor = System.Drawing.Color.White
        Me.LE11.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LE11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LE11.Location = New System.Drawing.Point(0, 270)
        Me.LE11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LE11.Name = "LE11"
        Me.LE11.Size = New System.Drawing.Size(138, 4)
        Me.LE11.TabIndex = 2738
        Me.LE11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PREF
        '
        Me.PREF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PREF.BackColor = System.Drawing.Color.White
        Me.PREF.ContextMenuStrip = Me.CMPD
        Me.PREF.Location = New System.Drawing.Point(948, 6)
        Me.PREF.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PREF.Name = "PREF"
        Me.PREF.Size = New System.Drawing.Size(16, 16)
        Me.PREF.TabIndex = 2739
        Me.PREF.TabStop = False
        '
        'PVA8
        '
        Me.PVA8.BackColor = System.Drawing.Color.White
        Me.PVA8.Controls.Add(Me.pGlow)
        Me.PVA8.Controls.Add(Me.PCOM)
        Me.PVA8.Controls.Add(Me.UCGL)
        Me.PVA8.Controls.Add(Me.LCGL)
        Me.PVA8.Controls.Add(Me.Label5)
        Me.PVA8.Location = New System.Drawing.Point(42, 360)
        Me.PVA8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PVA8.Name = "PVA8"
        Me.PVA8.Size = New System.Drawing.Size(30, 30)
        Me.PVA8.TabIndex = 2737
        '
        'pGlow
        '
        Me.pGlow.BackColor = System.Drawing.Color.White
        Me.pGlow.Location = New System.Drawing.Point(6, 6)
        Me.pGlow.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pGlow.Name = "pGlow"
        Me.pGlow.Size = New System.Drawing.Size(16, 16)
        Me.pGlow.TabIndex = 2741
        Me.pGlow.TabStop = False
        '
        'PCOM
        '
        Me.PCOM.BackColor = System.Drawing.Color.White
        Me.PCOM.Location = New System.Drawing.Point(78, 66)
        Me.PCOM.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOM.Name = "PCOM"
        Me.PCOM.Size = New System.Drawing.Size(16, 16)
        Me.PCOM.TabIndex = 2738
        Me.PCOM.TabStop = False
        '
        'UCGL
        '
        Me.UCGL.BackColor = System.Drawing.Color.White
        Me.UCGL.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UCGL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.UCGL.Location = New System.Drawing.Point(12, 84)
        Me.UCGL.Name = "UCGL"
        Me.UCGL.ScrollSet = 0!
        Me.UCGL.Size = New System.Drawing.Size(112, 16)
        Me.UCGL.TabIndex = 2736
        '
        'LCGL
        '
        Me.LCGL.BackColor = System.Drawing.Color.White
        Me.LCGL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LCGL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LCGL.Location = New System.Drawing.Point(96, 66)
        Me.LCGL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LCGL.MaxLength = 3
        Me.LCGL.Name = "LCGL"
        Me.LCGL.Size = New System.Drawing.Size(30, 15)
        Me.LCGL.TabIndex = 2735
        Me.LCGL.Text = "0"
        Me.LCGL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(12, 66)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 2737
        Me.Label5.Text = "Glow"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PVA6
        '
        Me.PVA6.BackColor = System.Drawing.Color.White
        Me.PVA6.Controls.Add(Me.PISMO)
        Me.PVA6.Controls.Add(Me.PCOL)
        Me.PVA6.Controls.Add(Me.pSmooth)
        Me.PVA6.Controls.Add(Me.TXGS)
        Me.PVA6.Controls.Add(Me.UXGS)
        Me.PVA6.Controls.Add(Me.Label17)
        Me.PVA6.Location = New System.Drawing.Point(78, 324)
        Me.PVA6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PVA6.Name = "PVA6"
        Me.PVA6.Size = New System.Drawing.Size(30, 30)
        Me.PVA6.TabIndex = 2702
        '
        'PISMO
        '
        Me.PISMO.BackColor = System.Drawing.Color.White
        Me.PISMO.Location = New System.Drawing.Point(114, 150)
        Me.PISMO.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PISMO.Name = "PISMO"
        Me.PISMO.Size = New System.Drawing.Size(16, 16)
        Me.PISMO.TabIndex = 2740
        Me.PISMO.TabStop = False
        '
        'PCOL
        '
        Me.PCOL.BackColor = System.Drawing.Color.White
        Me.PCOL.Location = New System.Drawing.Point(78, 108)
        Me.PCOL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOL.Name = "PCOL"
        Me.PCOL.Size = New System.Drawing.Size(16, 16)
        Me.PCOL.TabIndex = 2724
        Me.PCOL.TabStop = False
        '
        'pSmooth
        '
        Me.pSmooth.BackColor = System.Drawing.Color.White
        Me.pSmooth.Location = New System.Drawing.Point(6, 6)
        Me.pSmooth.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pSmooth.Name = "pSmooth"
        Me.pSmooth.Size = New System.Drawing.Size(16, 16)
        Me.pSmooth.TabIndex = 2719
        Me.pSmooth.TabStop = False
        '
        'TXGS
        '
        Me.TXGS.BackColor = System.Drawing.Color.White
        Me.TXGS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXGS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TXGS.Location = New System.Drawing.Point(96, 108)
        Me.TXGS.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TXGS.MaxLength = 3
        Me.TXGS.Name = "TXGS"
        Me.TXGS.Size = New System.Drawing.Size(30, 15)
        Me.TXGS.TabIndex = 2720
        Me.TXGS.Text = "0"
        Me.TXGS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UXGS
        '
        Me.UXGS.BackColor = System.Drawing.Color.White
        Me.UXGS.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UXGS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.UXGS.Location = New System.Drawing.Point(12, 126)
        Me.UXGS.Name = "UXGS"
        Me.UXGS.ScrollSet = 0!
        Me.UXGS.Size = New System.Drawing.Size(112, 16)
        Me.UXGS.TabIndex = 2721
        '
        'Label17
        '
        Me.Label17.AutoEllipsis = True
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(12, 108)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 13)
        Me.Label17.TabIndex = 2719
        Me.Label17.Text = "Move Light"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PVA4
        '
        Me.PVA4.BackColor = System.Drawing.Color.White
        Me.PVA4.Controls.Add(Me.PCOG)
        Me.PVA4.Controls.Add(Me.pEdge)
        Me.PVA4.Controls.Add(Me.TXSW)
        Me.PVA4.Controls.Add(Me.Label3)
        Me.PVA4.Controls.Add(Me.USCW)
        Me.PVA4.Location = New System.Drawing.Point(6, 324)
        Me.PVA4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PVA4.Name = "PVA4"
        Me.PVA4.Size = New System.Drawing.Size(30, 30)
        Me.PVA4.TabIndex = 2701
        '
        'PCOG
        '
        Me.PCOG.BackColor = System.Drawing.Color.White
        Me.PCOG.Location = New System.Drawing.Point(72, 108)
        Me.PCOG.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOG.Name = "PCOG"
        Me.PCOG.Size = New System.Drawing.Size(16, 16)
        Me.PCOG.TabIndex = 2715
        Me.PCOG.TabStop = False
        '
        'pEdge
        '
        Me.pEdge.BackColor = System.Drawing.Color.White
        Me.pEdge.Location = New System.Drawing.Point(6, 6)
        Me.pEdge.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pEdge.Name = "pEdge"
        Me.pEdge.Size = New System.Drawing.Size(16, 16)
        Me.pEdge.TabIndex = 2709
        Me.pEdge.TabStop = False
        '
        'TXSW
        '
        Me.TXSW.BackColor = System.Drawing.Color.White
        Me.TXSW.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXSW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TXSW.Location = New System.Drawing.Point(96, 108)
        Me.TXSW.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TXSW.MaxLength = 4
        Me.TXSW.Name = "TXSW"
        Me.TXSW.Size = New System.Drawing.Size(30, 15)
        Me.TXSW.TabIndex = 2669
        Me.TXSW.Text = "0"
        Me.TXSW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(12, 108)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 2672
        Me.Label3.Text = "Width"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'USCW
        '
        Me.USCW.BackColor = System.Drawing.Color.White
        Me.USCW.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.USCW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.USCW.Location = New System.Drawing.Point(12, 126)
        Me.USCW.Name = "USCW"
        Me.USCW.ScrollSet = 0!
        Me.USCW.Size = New System.Drawing.Size(112, 16)
        Me.USCW.TabIndex = 2714
        '
        'PVA2
        '
        Me.PVA2.BackColor = System.Drawing.Color.White
        Me.PVA2.Controls.Add(Me.PCOH)
        Me.PVA2.Controls.Add(Me.pBlend)
        Me.PVA2.Controls.Add(Me.PCOI)
        Me.PVA2.Controls.Add(Me.PCOJ)
        Me.PVA2.Location = New System.Drawing.Point(42, 288)
        Me.PVA2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PVA2.Name = "PVA2"
        Me.PVA2.Size = New System.Drawing.Size(30, 30)
        Me.PVA2.TabIndex = 2700
        '
        'PCOH
        '
        Me.PCOH.BackColor = System.Drawing.Color.White
        Me.PCOH.Location = New System.Drawing.Point(42, 108)
        Me.PCOH.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOH.Name = "PCOH"
        Me.PCOH.Size = New System.Drawing.Size(16, 16)
        Me.PCOH.TabIndex = 2709
        Me.PCOH.TabStop = False
        '
        'pBlend
        '
        Me.pBlend.BackColor = System.Drawing.Color.White
        Me.pBlend.Location = New System.Drawing.Point(6, 6)
        Me.pBlend.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pBlend.Name = "pBlend"
        Me.pBlend.Size = New System.Drawing.Size(16, 16)
        Me.pBlend.TabIndex = 2708
        Me.pBlend.TabStop = False
        '
        'PCOI
        '
        Me.PCOI.BackColor = System.Drawing.Color.White
        Me.PCOI.Location = New System.Drawing.Point(60, 108)
        Me.PCOI.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOI.Name = "PCOI"
        Me.PCOI.Size = New System.Drawing.Size(16, 16)
        Me.PCOI.TabIndex = 2711
        Me.PCOI.TabStop = False
        '
        'PCOJ
        '
        Me.PCOJ.BackColor = System.Drawing.Color.White
        Me.PCOJ.Location = New System.Drawing.Point(78, 108)
        Me.PCOJ.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOJ.Name = "PCOJ"
        Me.PCOJ.Size = New System.Drawing.Size(16, 16)
        Me.PCOJ.TabIndex = 2710
        Me.PCOJ.TabStop = False
        '
        'PVA1
        '
        Me.PVA1.BackColor = System.Drawing.Color.White
        Me.PVA1.Controls.Add(Me.Label7)
        Me.PVA1.Controls.Add(Me.UXGB)
        Me.PVA1.Controls.Add(Me.TXGB)
        Me.PVA1.Controls.Add(Me.pGradient)
        Me.PVA1.Location = New System.Drawing.Point(6, 288)
        Me.PVA1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PVA1.Name = "PVA1"
        Me.PVA1.Size = New System.Drawing.Size(30, 30)
        Me.PVA1.TabIndex = 2699
        '
        'Label7
        '
        Me.Label7.AutoEllipsis = True
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(12, 84)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 2717
        Me.Label7.Text = "Move Light"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UXGB
        '
        Me.UXGB.BackColor = System.Drawing.Color.White
        Me.UXGB.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UXGB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.UXGB.Location = New System.Drawing.Point(12, 102)
        Me.UXGB.Name = "UXGB"
        Me.UXGB.ScrollSet = 0!
        Me.UXGB.Size = New System.Drawing.Size(112, 16)
        Me.UXGB.TabIndex = 2718
        '
        'TXGB
        '
        Me.TXGB.BackColor = System.Drawing.Color.White
        Me.TXGB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXGB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TXGB.Location = New System.Drawing.Point(96, 84)
        Me.TXGB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TXGB.MaxLength = 3
        Me.TXGB.Name = "TXGB"
        Me.TXGB.Size = New System.Drawing.Size(30, 15)
        Me.TXGB.TabIndex = 2709
        Me.TXGB.Text = "0"
        Me.TXGB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pGradient
        '
        Me.pGradient.BackColor = System.Drawing.Color.White
        Me.pGradient.Location = New System.Drawing.Point(6, 6)
        Me.pGradient.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pGradient.Name = "pGradient"
        Me.pGradient.Size = New System.Drawing.Size(16, 16)
        Me.pGradient.TabIndex = 2707
        Me.pGradient.TabStop = False
        '
        'PVA7
        '
        Me.PVA7.BackColor = System.Drawing.Color.White
        Me.PVA7.Controls.Add(Me.PIREF)
        Me.PVA7.Controls.Add(Me.Label2)
        Me.PVA7.Controls.Add(Me.USFL)
        Me.PVA7.Controls.Add(Me.LSFL)
        Me.PVA7.Controls.Add(Me.Label45)
        Me.PVA7.Controls.Add(Me.Label44)
        Me.PVA7.Controls.Add(Me.Label60)
        Me.PVA7.Controls.Add(Me.USEB)
        Me.PVA7.Controls.Add(Me.USEA)
        Me.PVA7.Controls.Add(Me.Label11)
        Me.PVA7.Controls.Add(Me.PCON)
        Me.PVA7.Controls.Add(Me.LSEB)
        Me.PVA7.Controls.Add(Me.LCRF)
        Me.PVA7.Controls.Add(Me.LSEA)
        Me.PVA7.Controls.Add(Me.UCRF)
        Me.PVA7.Controls.Add(Me.Label4)
        Me.PVA7.Controls.Add(Me.LCRX)
        Me.PVA7.Controls.Add(Me.Label10)
        Me.PVA7.Controls.Add(Me.LCRY)
        Me.PVA7.Location = New System.Drawing.Point(6, 360)
        Me.PVA7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PVA7.Name = "PVA7"
        Me.PVA7.Size = New System.Drawing.Size(30, 30)
        Me.PVA7.TabIndex = 2719
        '
        'PIREF
        '
        Me.PIREF.BackColor = System.Drawing.Color.White
        Me.PIREF.Location = New System.Drawing.Point(114, 210)
        Me.PIREF.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PIREF.Name = "PIREF"
        Me.PIREF.Size = New System.Drawing.Size(16, 16)
        Me.PIREF.TabIndex = 2744
        Me.PIREF.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 168)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 2743
        Me.Label2.Text = "Stone Age"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'USFL
        '
        Me.USFL.BackColor = System.Drawing.Color.White
        Me.USFL.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.USFL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.USFL.Location = New System.Drawing.Point(12, 186)
        Me.USFL.Name = "USFL"
        Me.USFL.ScrollSet = 0!
        Me.USFL.Size = New System.Drawing.Size(112, 16)
        Me.USFL.TabIndex = 2742
        '
        'LSFL
        '
        Me.LSFL.BackColor = System.Drawing.Color.White
        Me.LSFL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LSFL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LSFL.Location = New System.Drawing.Point(96, 168)
        Me.LSFL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LSFL.MaxLength = 3
        Me.LSFL.Name = "LSFL"
        Me.LSFL.Size = New System.Drawing.Size(30, 15)
        Me.LSFL.TabIndex = 2741
        Me.LSFL.Text = "0"
        Me.LSFL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label45
        '
        Me.Label45.AutoEllipsis = True
        Me.Label45.BackColor = System.Drawing.Color.White
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label45.Location = New System.Drawing.Point(12, 132)
        Me.Label45.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(24, 16)
        Me.Label45.TabIndex = 2740
        Me.Label45.Text = "Y"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label44
        '
        Me.Label44.AutoEllipsis = True
        Me.Label44.BackColor = System.Drawing.Color.White
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label44.Location = New System.Drawing.Point(12, 96)
        Me.Label44.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(24, 16)
        Me.Label44.TabIndex = 2739
        Me.Label44.Text = "X"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label60
        '
        Me.Label60.AutoEllipsis = True
        Me.Label60.BackColor = System.Drawing.Color.White
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(12, 78)
        Me.Label60.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(114, 13)
        Me.Label60.TabIndex = 2738
        Me.Label60.Text = "Shear Axis"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'USEB
        '
        Me.USEB.BackColor = System.Drawing.Color.White
        Me.USEB.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.USEB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.USEB.Location = New System.Drawing.Point(12, 144)
        Me.USEB.Name = "USEB"
        Me.USEB.ScrollSet = 0!
        Me.USEB.Size = New System.Drawing.Size(112, 16)
        Me.USEB.TabIndex = 2737
        '
        'USEA
        '
        Me.USEA.BackColor = System.Drawing.Color.White
        Me.USEA.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.USEA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.USEA.Location = New System.Drawing.Point(12, 114)
        Me.USEA.Name = "USEA"
        Me.USEA.ScrollSet = 0!
        Me.USEA.Size = New System.Drawing.Size(112, 16)
        Me.USEA.TabIndex = 2736
        '
        'Label11
        '
        Me.Label11.AutoEllipsis = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(12, 12)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 2720
        Me.Label11.Text = "Reflection"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PCON
        '
        Me.PCON.BackColor = System.Drawing.Color.White
        Me.PCON.Location = New System.Drawing.Point(78, 12)
        Me.PCON.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCON.Name = "PCON"
        Me.PCON.Size = New System.Drawing.Size(16, 16)
        Me.PCON.TabIndex = 2735
        Me.PCON.TabStop = False
        Me.PCON.Visible = False
        '
        'LSEB
        '
        Me.LSEB.BackColor = System.Drawing.Color.White
        Me.LSEB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LSEB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LSEB.Location = New System.Drawing.Point(96, 132)
        Me.LSEB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LSEB.MaxLength = 3
        Me.LSEB.Name = "LSEB"
        Me.LSEB.Size = New System.Drawing.Size(30, 15)
        Me.LSEB.TabIndex = 2735
        Me.LSEB.Text = "0"
        Me.LSEB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LCRF
        '
        Me.LCRF.BackColor = System.Drawing.Color.White
        Me.LCRF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LCRF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LCRF.Location = New System.Drawing.Point(96, 12)
        Me.LCRF.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LCRF.MaxLength = 3
        Me.LCRF.Name = "LCRF"
        Me.LCRF.Size = New System.Drawing.Size(30, 15)
        Me.LCRF.TabIndex = 2713
        Me.LCRF.Text = "0"
        Me.LCRF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LSEA
        '
        Me.LSEA.BackColor = System.Drawing.Color.White
        Me.LSEA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LSEA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LSEA.Location = New System.Drawing.Point(96, 96)
        Me.LSEA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LSEA.MaxLength = 3
        Me.LSEA.Name = "LSEA"
        Me.LSEA.Size = New System.Drawing.Size(30, 15)
        Me.LSEA.TabIndex = 2734
        Me.LSEA.Text = "0"
        Me.LSEA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UCRF
        '
        Me.UCRF.BackColor = System.Drawing.Color.White
        Me.UCRF.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UCRF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.UCRF.Location = New System.Drawing.Point(12, 30)
        Me.UCRF.Name = "UCRF"
        Me.UCRF.ScrollSet = 0!
        Me.UCRF.Size = New System.Drawing.Size(112, 16)
        Me.UCRF.TabIndex = 2714
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(72, 48)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 2719
        Me.Label4.Text = "Y"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LCRX
        '
        Me.LCRX.BackColor = System.Drawing.Color.White
        Me.LCRX.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LCRX.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LCRX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LCRX.Location = New System.Drawing.Point(36, 48)
        Me.LCRX.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LCRX.MaxLength = 4
        Me.LCRX.Name = "LCRX"
        Me.LCRX.Size = New System.Drawing.Size(30, 15)
        Me.LCRX.TabIndex = 2715
        Me.LCRX.Text = "0"
        Me.LCRX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoEllipsis = True
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(12, 48)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 16)
        Me.Label10.TabIndex = 2718
        Me.Label10.Text = "X"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LCRY
        '
        Me.LCRY.BackColor = System.Drawing.Color.White
        Me.LCRY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LCRY.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LCRY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LCRY.Location = New System.Drawing.Point(96, 48)
        Me.LCRY.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LCRY.MaxLength = 4
        Me.LCRY.Name = "LCRY"
        Me.LCRY.Size = New System.Drawing.Size(30, 15)
        Me.LCRY.TabIndex = 2716
        Me.LCRY.Text = "0"
        Me.LCRY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PVA3
        '
        Me.PVA3.BackColor = System.Drawing.Color.White
        Me.PVA3.Controls.Add(Me.pHatch)
        Me.PVA3.Controls.Add(Me.PIHAS)
        Me.PVA3.Location = New System.Drawing.Point(78, 288)
        Me.PVA3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PVA3.Name = "PVA3"
        Me.PVA3.Size = New System.Drawing.Size(30, 30)
        Me.PVA3.TabIndex = 2699
        '
        'pHatch
        '
        Me.pHatch.BackColor = System.Drawing.Color.White
        Me.pHatch.Location = New System.Drawing.Point(6, 6)
        Me.pHatch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pHatch.Name = "pHatch"
        Me.pHatch.Size = New System.Drawing.Size(16, 16)
        Me.pHatch.TabIndex = 2707
        Me.pHatch.TabStop = False
        '
        'PIHAS
        '
        Me.PIHAS.BackColor = System.Drawing.Color.White
        Me.PIHAS.Location = New System.Drawing.Point(114, 210)
        Me.PIHAS.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PIHAS.Name = "PIHAS"
        Me.PIHAS.Size = New System.Drawing.Size(16, 16)
        Me.PIHAS.TabIndex = 2708
        Me.PIHAS.TabStop = False
        '
        'PTLF
        '
        Me.PTLF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PTLF.BackColor = System.Drawing.Color.White
        Me.PTLF.ContextMenuStrip = Me.CMPD
        Me.PTLF.Location = New System.Drawing.Point(1044, 264)
        Me.PTLF.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTLF.Name = "PTLF"
        Me.PTLF.Size = New System.Drawing.Size(20, 20)
        Me.PTLF.TabIndex = 2727
        Me.PTLF.TabStop = False
        '
        'PTLC
        '
        Me.PTLC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PTLC.BackColor = System.Drawing.Color.White
        Me.PTLC.ContextMenuStrip = Me.CMPD
        Me.PTLC.Location = New System.Drawing.Point(972, 264)
        Me.PTLC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTLC.Name = "PTLC"
        Me.PTLC.Size = New System.Drawing.Size(20, 20)
        Me.PTLC.TabIndex = 2688
        Me.PTLC.TabStop = False
        '
        'PTLE
        '
        Me.PTLE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PTLE.BackColor = System.Drawing.Color.White
        Me.PTLE.ContextMenuStrip = Me.CMPD
        Me.PTLE.Location = New System.Drawing.Point(1020, 264)
        Me.PTLE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTLE.Name = "PTLE"
        Me.PTLE.Size = New System.Drawing.Size(20, 20)
        Me.PTLE.TabIndex = 2726
        Me.PTLE.TabStop = False
        '
        'PTLD
        '
        Me.PTLD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PTLD.BackColor = System.Drawing.Color.White
        Me.PTLD.ContextMenuStrip = Me.CMPD
        Me.PTLD.Location = New System.Drawing.Point(996, 264)
        Me.PTLD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTLD.Name = "PTLD"
        Me.PTLD.Size = New System.Drawing.Size(20, 20)
        Me.PTLD.TabIndex = 2725
        Me.PTLD.TabStop = False
        '
        'PISC
        '
        Me.PISC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PISC.AutoEllipsis = True
        Me.PISC.BackColor = System.Drawing.Color.White
        Me.PISC.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.PISC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.PISC.Location = New System.Drawing.Point(846, 252)
        Me.PISC.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PISC.Name = "PISC"
        Me.PISC.Size = New System.Drawing.Size(48, 16)
        Me.PISC.TabIndex = 2729
        Me.PISC.Text = "0.0"
        Me.PISC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PISC.Visible = False
        '
        'LE10
        '
        Me.LE10.AutoEllipsis = True
        Me.LE10.BackColor = System.Drawing.Color.White
        Me.LE10.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LE10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LE10.Location = New System.Drawing.Point(0, 246)
        Me.LE10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LE10.Name = "LE10"
        Me.LE10.Size = New System.Drawing.Size(138, 24)
        Me.LE10.TabIndex = 2723
        Me.LE10.Text = "Edge Glow"
        Me.LE10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PTLA
        '
        Me.PTLA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PTLA.BackColor = System.Drawing.Color.White
        Me.PTLA.ContextMenuStrip = Me.CMPD
        Me.PTLA.Location = New System.Drawing.Point(948, 264)
        Me.PTLA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTLA.Name = "PTLA"
        Me.PTLA.Size = New System.Drawing.Size(20, 20)
        Me.PTLA.TabIndex = 2685
        Me.PTLA.TabStop = False
        '
        'UView1
        '
        Me.UView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UView1.BackColor = System.Drawing.Color.White
        Me.UView1.ContextMenuStrip = Me.CMPD
        Me.UView1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.UView1.Location = New System.Drawing.Point(943, 324)
        Me.UView1.Name = "UView1"
        Me.UView1.Size = New System.Drawing.Size(178, 144)
        Me.UView1.TabIndex = 2703
        '
        'LR04
        '
        Me.LR04.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LR04.AutoEllipsis = True
        Me.LR04.BackColor = System.Drawing.Color.White
        Me.LR04.ContextMenuStrip = Me.CMPD
        Me.LR04.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LR04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LR04.Location = New System.Drawing.Point(943, 300)
        Me.LR04.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LR04.Name = "LR04"
        Me.LR04.Size = New System.Drawing.Size(178, 24)
        Me.LR04.TabIndex = 2694
        Me.LR04.Text = "Shapes"
        Me.LR04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LR01
        '
        Me.LR01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LR01.AutoEllipsis = True
        Me.LR01.BackColor = System.Drawing.Color.White
        Me.LR01.ContextMenuStrip = Me.CMPD
        Me.LR01.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LR01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LR01.Location = New System.Drawing.Point(943, 30)
        Me.LR01.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LR01.Name = "LR01"
        Me.LR01.Size = New System.Drawing.Size(178, 24)
        Me.LR01.TabIndex = 2690
        Me.LR01.Text = "Navigation"
        Me.LR01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LR03
        '
        Me.LR03.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LR03.AutoEllipsis = True
        Me.LR03.BackColor = System.Drawing.Color.White
        Me.LR03.ContextMenuStrip = Me.CMPD
        Me.LR03.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LR03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LR03.Location = New System.Drawing.Point(943, 222)
        Me.LR03.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LR03.Name = "LR03"
        Me.LR03.Size = New System.Drawing.Size(178, 24)
        Me.LR03.TabIndex = 2693
        Me.LR03.Text = "Tools"
        Me.LR03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LR02
        '
        Me.LR02.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LR02.AutoEllipsis = True
        Me.LR02.BackColor = System.Drawing.Color.White
        Me.LR02.ContextMenuStrip = Me.CMPD
        Me.LR02.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LR02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LR02.Location = New System.Drawing.Point(943, 114)
        Me.LR02.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LR02.Name = "LR02"
        Me.LR02.Size = New System.Drawing.Size(178, 24)
        Me.LR02.TabIndex = 2692
        Me.LR02.Text = "Preview"
        Me.LR02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PEGR
        '
        Me.PEGR.BackColor = System.Drawing.Color.White
        Me.PEGR.Location = New System.Drawing.Point(6, 6)
        Me.PEGR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PEGR.Name = "PEGR"
        Me.PEGR.Size = New System.Drawing.Size(18, 18)
        Me.PEGR.TabIndex = 2682
        Me.PEGR.TabStop = False
        '
        'LOSB
        '
        Me.LOSB.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LOSB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LOSB.Enabled = False
        Me.LOSB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LOSB.Location = New System.Drawing.Point(6, 54)
        Me.LOSB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LOSB.MaxLength = 5
        Me.LOSB.Name = "LOSB"
    End Sub

End Class
