Partial Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        '
        'LOSB
        '
        LOSB.Size = New Size(30, 15)
        LOSB.TabIndex = 101
        LOSB.Text = "0"
        LOSB.TextAlign = HorizontalAlignment.Center
        LOSB.Visible = False
        '
        'LOSA
        '
        LOSA.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LOSA.BorderStyle = BorderStyle.None
        LOSA.Enabled = False
        LOSA.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        LOSA.Location = New Point(6, 6)
        LOSA.Margin = New Padding(2, 3, 2, 3)
        LOSA.MaxLength = 5
        LOSA.Name = "LOSA"
        LOSA.Size = New Size(30, 15)
        LOSA.TabIndex = 100
        LOSA.Text = "0"
        LOSA.TextAlign = HorizontalAlignment.Center
        LOSA.Visible = False
        '
        'CMHA
        '
        CMHA.BackColor = Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        CMHA.Items.AddRange(New ToolStripItem() {StandardShapeTextureToolStripMenuItem, ToolStripMenuItem40, ChangeLineTextureToolStripMenuItem, ToolStripMenuItem41, ChangeEdgeTextureToolStripMenuItem, ChangeGlowTextureToolStripMenuItem, ToolStripMenuItem42, ChangeShadowTextureToolStripMenuItem})
        CMHA.Name = "CMPD"
        CMHA.Size = New Size(202, 132)
        '
        'StandardShapeTextureToolStripMenuItem
        '
        StandardShapeTextureToolStripMenuItem.Checked = True
        StandardShapeTextureToolStripMenuItem.CheckState = CheckState.Checked
        StandardShapeTextureToolStripMenuItem.Name = "StandardShapeTextureToolStripMenuItem"
        StandardShapeTextureToolStripMenuItem.Size = New Size(201, 22)
        StandardShapeTextureToolStripMenuItem.Text = "Standard Shape Texture"
        '
        'ToolStripMenuItem40
        '
        ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        ToolStripMenuItem40.Size = New Size(198, 6)
        '
        'ChangeLineTextureToolStripMenuItem
        '
        ChangeLineTextureToolStripMenuItem.Name = "ChangeLineTextureToolStripMenuItem"
        ChangeLineTextureToolStripMenuItem.Size = New Size(201, 22)
        ChangeLineTextureToolStripMenuItem.Text = "Change Line Texture"
        '
        'ToolStripMenuItem41
        '
        ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        ToolStripMenuItem41.Size = New Size(198, 6)
        '
        'ChangeEdgeTextureToolStripMenuItem
        '
        ChangeEdgeTextureToolStripMenuItem.Name = "ChangeEdgeTextureToolStripMenuItem"
        ChangeEdgeTextureToolStripMenuItem.Size = New Size(201, 22)
        ChangeEdgeTextureToolStripMenuItem.Text = "Change Edge Texture"
        '
        'ChangeGlowTextureToolStripMenuItem
        '
        ChangeGlowTextureToolStripMenuItem.Name = "ChangeGlowTextureToolStripMenuItem"
        ChangeGlowTextureToolStripMenuItem.Size = New Size(201, 22)
        ChangeGlowTextureToolStripMenuItem.Text = "Change Glow Texture"
        '
        'ToolStripMenuItem42
        '
        ToolStripMenuItem42.Name = "ToolStripMenuItem42"
        ToolStripMenuItem42.Size = New Size(198, 6)
        '
        'ChangeShadowTextureToolStripMenuItem
        '
        ChangeShadowTextureToolStripMenuItem.Name = "ChangeShadowTextureToolStripMenuItem"
        ChangeShadowTextureToolStripMenuItem.Size = New Size(201, 22)
        ChangeShadowTextureToolStripMenuItem.Text = "Change Shadow Texture"
        '
        'LABV
        '
        LABV.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LABV.BorderStyle = BorderStyle.None
        LABV.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        LABV.Location = New Point(144, 32)
        LABV.Margin = New Padding(2, 3, 2, 3)
        LABV.MaxLength = 7
        LABV.Name = "LABV"
        LABV.Size = New Size(30, 15)
        LABV.TabIndex = 2690
        LABV.Text = "0"
        LABV.TextAlign = HorizontalAlignment.Center
        '
        'Label63
        '
        Label63.AutoEllipsis = True
        Label63.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Label63.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        Label63.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Label63.Location = New Point(6, 30)
        Label63.Margin = New Padding(2, 0, 2, 0)
        Label63.Name = "Label63"
        Label63.Size = New Size(24, 16)
        Label63.TabIndex = 2689
        Label63.Text = "W"
        Label63.TextAlign = ContentAlignment.MiddleCenter
        '
        'PM6A
        '
        PM6A.BackColor = Color.White
        PM6A.Controls.Add(PM6H)
        PM6A.Controls.Add(PM6E)
        PM6A.Controls.Add(PM6G)
        PM6A.Controls.Add(PM6F)
        PM6A.Controls.Add(PM6C)
        PM6A.Controls.Add(PM6B)
        PM6A.Location = New Point(102, 84)
        PM6A.Margin = New Padding(2, 3, 2, 3)
        PM6A.Name = "PM6A"
        PM6A.Size = New Size(12, 84)
        PM6A.TabIndex = 2709
        '
        'PM6H
        '
        PM6H.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM6H.Controls.Add(PIAM2)
        PM6H.Controls.Add(PALG3)
        PM6H.Controls.Add(PCWRT)
        PM6H.Controls.Add(LM6F)
        PM6H.Location = New Point(756, 0)
        PM6H.Margin = New Padding(2, 3, 2, 3)
        PM6H.Name = "PM6H"
        PM6H.Size = New Size(114, 84)
        PM6H.TabIndex = 2719
        '
        'PIAM2
        '
        PIAM2.BackColor = Color.White
        PIAM2.Location = New Point(48, 12)
        PIAM2.Margin = New Padding(2, 3, 2, 3)
        PIAM2.Name = "PIAM2"
        PIAM2.Size = New Size(18, 18)
        PIAM2.TabIndex = 2744
        PIAM2.TabStop = False
        '
        'PALG3
        '
        PALG3.AlignAt = "1"
        PALG3.Location = New Point(0, 30)
        PALG3.Name = "PALG3"
        PALG3.Size = New Size(114, 32)
        PALG3.TabIndex = 2745
        PALG3.TabStop = False
        PALG3.Text = "Image Watermark"
        PALG3.Title = "Image Watermark"
        '
        'PCWRT
        '
        PCWRT.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PCWRT.Location = New Point(96, 6)
        PCWRT.Margin = New Padding(2, 3, 2, 3)
        PCWRT.Name = "PCWRT"
        PCWRT.Size = New Size(16, 16)
        PCWRT.TabIndex = 2727
        PCWRT.TabStop = False
        '
        'LM6F
        '
        LM6F.AutoEllipsis = True
        LM6F.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM6F.Dock = DockStyle.Bottom
        LM6F.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM6F.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM6F.Location = New Point(0, 68)
        LM6F.Margin = New Padding(2, 0, 2, 0)
        LM6F.Name = "LM6F"
        LM6F.Size = New Size(114, 16)
        LM6F.TabIndex = 2662
        LM6F.Text = "Watermark"
        LM6F.TextAlign = ContentAlignment.MiddleCenter
        '
        'PM6E
        '
        PM6E.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM6E.Controls.Add(PHDE)
        PM6E.Controls.Add(PALG2)
        PM6E.Controls.Add(LM6C)
        PM6E.Location = New Point(198, 0)
        PM6E.Margin = New Padding(2, 3, 2, 3)
        PM6E.Name = "PM6E"
        PM6E.Size = New Size(120, 84)
        PM6E.TabIndex = 2718
        '
        'PHDE
        '
        PHDE.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PHDE.Location = New Point(0, 30)
        PHDE.Margin = New Padding(2, 3, 2, 3)
        PHDE.Name = "PHDE"
        PHDE.Size = New Size(16, 16)
        PHDE.TabIndex = 2715
        PHDE.TabStop = False
        '
        'PALG2
        '
        PALG2.AlignAt = "1"
        PALG2.Location = New Point(0, 30)
        PALG2.Name = "PALG2"
        PALG2.Size = New Size(120, 32)
        PALG2.TabIndex = 2744
        PALG2.TabStop = False
        PALG2.Text = "Select Edge"
        PALG2.Title = "Select Edge"
        '
        'LM6C
        '
        LM6C.AutoEllipsis = True
        LM6C.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM6C.Dock = DockStyle.Bottom
        LM6C.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM6C.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM6C.Location = New Point(0, 68)
        LM6C.Margin = New Padding(2, 0, 2, 0)
        LM6C.Name = "LM6C"
        LM6C.Size = New Size(120, 16)
        LM6C.TabIndex = 2662
        LM6C.Text = "Edge"
        LM6C.TextAlign = ContentAlignment.MiddleCenter
        '
        'PM6G
        '
        PM6G.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM6G.Controls.Add(PBCP)
        PM6G.Controls.Add(LM6E)
        PM6G.Location = New Point(666, 0)
        PM6G.Margin = New Padding(2, 3, 2, 3)
        PM6G.Name = "PM6G"
        PM6G.Size = New Size(72, 84)
        PM6G.TabIndex = 2718
        '
        'PBCP
        '
        PBCP.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PBCP.Location = New Point(24, 24)
        PBCP.Margin = New Padding(2, 3, 2, 3)
        PBCP.Name = "PBCP"
        PBCP.Size = New Size(24, 24)
        PBCP.TabIndex = 2725
        PBCP.TabStop = False
        '
        'LM6E
        '
        LM6E.AutoEllipsis = True
        LM6E.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM6E.Dock = DockStyle.Bottom
        LM6E.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM6E.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM6E.Location = New Point(0, 68)
        LM6E.Margin = New Padding(2, 0, 2, 0)
        LM6E.Name = "LM6E"
        LM6E.Size = New Size(72, 16)
        LM6E.TabIndex = 2662
        LM6E.Text = "Theme"
        LM6E.TextAlign = ContentAlignment.MiddleCenter
        '
        'PM6F
        '
        PM6F.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM6F.Controls.Add(CHSF)
        PM6F.Controls.Add(LM6D)
        PM6F.Controls.Add(CHDE)
        PM6F.Controls.Add(CHSG)
        PM6F.Location = New Point(336, 0)
        PM6F.Margin = New Padding(2, 3, 2, 3)
        PM6F.Name = "PM6F"
        PM6F.Size = New Size(312, 84)
        PM6F.TabIndex = 2663
        '
        'CHSF
        '
        CHSF.AlignCode = 0
        CHSF.Checked = False
        CHSF.Location = New Point(204, 30)
        CHSF.Name = "CHSF"
        CHSF.Size = New Size(102, 32)
        CHSF.TabIndex = 2729
        CHSF.Title = "Show Grabpoint"
        '
        'LM6D
        '
        LM6D.AutoEllipsis = True
        LM6D.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM6D.Dock = DockStyle.Bottom
        LM6D.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM6D.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM6D.Location = New Point(0, 68)
        LM6D.Margin = New Padding(2, 0, 2, 0)
        LM6D.Name = "LM6D"
        LM6D.Size = New Size(312, 16)
        LM6D.TabIndex = 2662
        LM6D.Text = "More Options"
        LM6D.TextAlign = ContentAlignment.MiddleCenter
        '
        'CHDE
        '
        CHDE.AlignCode = 0
        CHDE.Checked = False
        CHDE.Location = New Point(0, 30)
        CHDE.Name = "CHDE"
        CHDE.Size = New Size(102, 32)
        CHDE.TabIndex = 2716
        CHDE.Title = "Show Edge"
        '
        'CHSG
        '
        CHSG.AlignCode = 0
        CHSG.Checked = False
        CHSG.Location = New Point(102, 30)
        CHSG.Name = "CHSG"
        CHSG.Size = New Size(102, 32)
        CHSG.TabIndex = 2666
        CHSG.Title = "Show Grid"
        '
        'PM6C
        '
        PM6C.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM6C.Controls.Add(PIAM1)
        PM6C.Controls.Add(PNGD)
        PM6C.Controls.Add(PHSG)
        PM6C.Controls.Add(LM6A)
        PM6C.Controls.Add(TGRD)
        PM6C.Controls.Add(UGRD)
        PM6C.Location = New Point(12, 0)
        PM6C.Margin = New Padding(2, 3, 2, 3)
        PM6C.Name = "PM6C"
        PM6C.Size = New Size(168, 84)
        PM6C.TabIndex = 2681
        '
        'PIAM1
        '
        PIAM1.BackColor = Color.White
        PIAM1.Location = New Point(72, 12)
        PIAM1.Margin = New Padding(2, 3, 2, 3)
        PIAM1.Name = "PIAM1"
        PIAM1.Size = New Size(18, 18)
        PIAM1.TabIndex = 2743
        PIAM1.TabStop = False
        '
        'PNGD
        '
        PNGD.BackColor = Color.White
        PNGD.Location = New Point(142, 6)
        PNGD.Margin = New Padding(2, 3, 2, 3)
        PNGD.Name = "PNGD"
        PNGD.Size = New Size(16, 16)
        PNGD.TabIndex = 2718
        PNGD.TabStop = False
        '
        'PHSG
        '
        PHSG.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PHSG.Location = New Point(0, 30)
        PHSG.Margin = New Padding(2, 3, 2, 3)
        PHSG.Name = "PHSG"
        PHSG.Size = New Size(16, 16)
        PHSG.TabIndex = 2717
        PHSG.TabStop = False
        '
        'LM6A
        '
        LM6A.AutoEllipsis = True
        LM6A.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM6A.Dock = DockStyle.Bottom
        LM6A.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM6A.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM6A.Location = New Point(0, 68)
        LM6A.Margin = New Padding(2, 0, 2, 0)
        LM6A.Name = "LM6A"
        LM6A.Size = New Size(168, 16)
        LM6A.TabIndex = 2662
        LM6A.Text = "Grid"
        LM6A.TextAlign = ContentAlignment.MiddleCenter
        '
        'TGRD
        '
        TGRD.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        TGRD.BorderStyle = BorderStyle.None
        TGRD.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        TGRD.Location = New Point(138, 32)
        TGRD.Margin = New Padding(2, 3, 2, 3)
        TGRD.MaxLength = 3
        TGRD.Name = "TGRD"
        TGRD.Size = New Size(30, 15)
        TGRD.TabIndex = 2686
        TGRD.Text = "10"
        TGRD.TextAlign = HorizontalAlignment.Center
        '
        'UGRD
        '
        UGRD.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        UGRD.Font = New Drawing.Font("Segoe UI", 8.75!)
        UGRD.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        UGRD.Location = New Point(24, 30)
        UGRD.Name = "UGRD"
        UGRD.ScrollSet = 0.0!
        UGRD.Size = New Size(112, 16)
        UGRD.TabIndex = 2715
        '
        'PM6B
        '
        PM6B.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM6B.Location = New Point(0, 0)
        PM6B.Margin = New Padding(2, 3, 2, 3)
        PM6B.Name = "PM6B"
        PM6B.Size = New Size(16, 16)
        PM6B.TabIndex = 2680
        PM6B.TabStop = False
        '
        'PM3A
        '
        PM3A.BackColor = Color.White
        PM3A.Controls.Add(PM3H)
        PM3A.Controls.Add(PM3G)
        PM3A.Controls.Add(PM3C)
        PM3A.Controls.Add(PM3D)
        PM3A.Controls.Add(PM3B)
        PM3A.Controls.Add(PM3F)
        PM3A.Controls.Add(PM3E)
        PM3A.Location = New Point(240, 84)
        PM3A.Margin = New Padding(2, 3, 2, 3)
        PM3A.Name = "PM3A"
        PM3A.Size = New Size(12, 84)
        PM3A.TabIndex = 2706
        '
        'PM3H
        '
        PM3H.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM3H.Controls.Add(PIAC5)
        PM3H.Controls.Add(PALC5)
        PM3H.Controls.Add(LM3G)
        PM3H.Location = New Point(858, 0)
        PM3H.Margin = New Padding(2, 3, 2, 3)
        PM3H.Name = "PM3H"
        PM3H.Size = New Size(126, 84)
        PM3H.TabIndex = 2736
        '
        'PIAC5
        '
        PIAC5.BackColor = Color.White
        PIAC5.Location = New Point(54, 12)
        PIAC5.Margin = New Padding(2, 3, 2, 3)
        PIAC5.Name = "PIAC5"
        PIAC5.Size = New Size(18, 18)
        PIAC5.TabIndex = 2747
        PIAC5.TabStop = False
        '
        'PALC5
        '
        PALC5.AlignAt = "1"
        PALC5.Location = New Point(0, 30)
        PALC5.Name = "PALC5"
        PALC5.Size = New Size(126, 32)
        PALC5.TabIndex = 2746
        PALC5.TabStop = False
        PALC5.Text = "Show Raw Shapes"
        PALC5.Title = "Show Raw Shapes"
        '
        'LM3G
        '
        LM3G.AutoEllipsis = True
        LM3G.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM3G.Dock = DockStyle.Bottom
        LM3G.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM3G.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM3G.Location = New Point(0, 68)
        LM3G.Margin = New Padding(2, 0, 2, 0)
        LM3G.Name = "LM3G"
        LM3G.Size = New Size(126, 16)
        LM3G.TabIndex = 2662
        LM3G.Text = "Shapes"
        LM3G.TextAlign = ContentAlignment.MiddleCenter
        '
        'PM3G
        '
        PM3G.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM3G.Controls.Add(PIAC4)
        PM3G.Controls.Add(PALC4)
        PM3G.Controls.Add(LM3F)
        PM3G.Location = New Point(714, 0)
        PM3G.Margin = New Padding(2, 3, 2, 3)
        PM3G.Name = "PM3G"
        PM3G.Size = New Size(126, 84)
        PM3G.TabIndex = 2735
        '
        'PIAC4
        '
        PIAC4.BackColor = Color.White
        PIAC4.Location = New Point(54, 12)
        PIAC4.Margin = New Padding(2, 3, 2, 3)
        PIAC4.Name = "PIAC4"
        PIAC4.Size = New Size(18, 18)
        PIAC4.TabIndex = 2746
        PIAC4.TabStop = False
        '
        'PALC4
        '
        PALC4.AlignAt = "1"
        PALC4.Location = New Point(0, 30)
        PALC4.Name = "PALC4"
        PALC4.Size = New Size(126, 32)
        PALC4.TabIndex = 2745
        PALC4.TabStop = False
        PALC4.Text = "Edit Image"
        PALC4.Title = "Edit Image"
        '
        'LM3F
        '
        LM3F.AutoEllipsis = True
        LM3F.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM3F.Dock = DockStyle.Bottom
        LM3F.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM3F.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM3F.Location = New Point(0, 68)
        LM3F.Margin = New Padding(2, 0, 2, 0)
        LM3F.Name = "LM3F"
        LM3F.Size = New Size(126, 16)
        LM3F.TabIndex = 2662
        LM3F.Text = "Image"
        LM3F.TextAlign = ContentAlignment.MiddleCenter
        '
        'PM3C
        '
        PM3C.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM3C.Controls.Add(PNDS)
        PM3C.Controls.Add(LM3A)
        PM3C.Controls.Add(CHIT)
        PM3C.Controls.Add(CHFM)
        PM3C.Location = New Point(156, 0)
        PM3C.Margin = New Padding(2, 3, 2, 3)
        PM3C.Name = "PM3C"
        PM3C.Size = New Size(216, 84)
        PM3C.TabIndex = 2684
        '
        'PNDS
        '
        PNDS.BackColor = Color.White
        PNDS.Location = New Point(192, 6)
        PNDS.Margin = New Padding(2, 3, 2, 3)
        PNDS.Name = "PNDS"
        PNDS.Size = New Size(16, 16)
        PNDS.TabIndex = 2712
        PNDS.TabStop = False
        '
        'LM3A
        '
        LM3A.AutoEllipsis = True
        LM3A.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM3A.Dock = DockStyle.Bottom
        LM3A.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM3A.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM3A.Location = New Point(0, 68)
        LM3A.Margin = New Padding(2, 0, 2, 0)
        LM3A.Name = "LM3A"
        LM3A.Size = New Size(216, 16)
        LM3A.TabIndex = 2663
        LM3A.Text = "Options"
        LM3A.TextAlign = ContentAlignment.MiddleCenter
        '
        'CHIT
        '
        CHIT.AlignCode = 0
        CHIT.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        CHIT.Checked = False
        CHIT.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        CHIT.Location = New Point(108, 30)
        CHIT.Name = "CHIT"
        CHIT.Size = New Size(108, 32)
        CHIT.TabIndex = 2671
        CHIT.Title = "Text Implantation"
        '
        'CHFM
        '
        CHFM.AlignCode = 0
        CHFM.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        CHFM.Checked = False
        CHFM.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        CHFM.Location = New Point(0, 30)
        CHFM.Name = "CHFM"
        CHFM.Size = New Size(108, 32)
        CHFM.TabIndex = 2670
        CHFM.Title = "Fill Color Within"
        '
        'PM3D
        '
        PM3D.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM3D.Controls.Add(PIAC1)
        PM3D.Controls.Add(PALC2)
        PM3D.Controls.Add(LM3B)
        PM3D.Controls.Add(PALC1)
        PM3D.Location = New Point(12, 0)
        PM3D.Margin = New Padding(2, 3, 2, 3)
        PM3D.Name = "PM3D"
        PM3D.Size = New Size(126, 84)
        PM3D.TabIndex = 2682
        '
        'PIAC1
        '
        PIAC1.BackColor = Color.White
        PIAC1.Location = New Point(54, 12)
        PIAC1.Margin = New Padding(2, 3, 2, 3)
        PIAC1.Name = "PIAC1"
        PIAC1.Size = New Size(18, 18)
        PIAC1.TabIndex = 2748
        PIAC1.TabStop = False
        '
        'PALC2
        '
        PALC2.AlignAt = "1"
        PALC2.Location = New Point(66, 30)
        PALC2.Name = "PALC2"
        PALC2.Size = New Size(60, 32)
        PALC2.TabIndex = 2756
        PALC2.TabStop = False
        PALC2.Text = "Image"
        PALC2.Title = "Image"
        '
        'LM3B
        '
        LM3B.AutoEllipsis = True
        LM3B.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM3B.Dock = DockStyle.Bottom
        LM3B.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM3B.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM3B.Location = New Point(0, 68)
        LM3B.Margin = New Padding(2, 0, 2, 0)
        LM3B.Name = "LM3B"
        LM3B.Size = New Size(126, 16)
        LM3B.TabIndex = 2662
        LM3B.Text = "Save to Image"
        LM3B.TextAlign = ContentAlignment.MiddleCenter
        '
        'PALC1
        '
        PALC1.AlignAt = "1"
        PALC1.Location = New Point(0, 30)
        PALC1.Name = "PALC1"
        PALC1.Size = New Size(60, 32)
        PALC1.TabIndex = 2745
        PALC1.TabStop = False
        PALC1.Text = "Single"
        PALC1.Title = "Single"
        '
        'PM3B
        '
        PM3B.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM3B.Location = New Point(0, 0)
        PM3B.Margin = New Padding(2, 3, 2, 3)
        PM3B.Name = "PM3B"
        PM3B.Size = New Size(16, 16)
        PM3B.TabIndex = 2680
        PM3B.TabStop = False
        '
        'PM3F
        '
        PM3F.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM3F.Controls.Add(PIAC2)
        PM3F.Controls.Add(PALC3)
        PM3F.Controls.Add(LM3D)
        PM3F.Location = New Point(390, 0)
        PM3F.Margin = New Padding(2, 3, 2, 3)
        PM3F.Name = "PM3F"
        PM3F.Size = New Size(108, 84)
        PM3F.TabIndex = 2672
        '
        'PIAC2
        '
        PIAC2.BackColor = Color.White
        PIAC2.Location = New Point(48, 12)
        PIAC2.Margin = New Padding(2, 3, 2, 3)
        PIAC2.Name = "PIAC2"
        PIAC2.Size = New Size(18, 18)
        PIAC2.TabIndex = 2747
        PIAC2.TabStop = False
        '
        'PALC3
        '
        PALC3.AlignAt = "1"
        PALC3.Location = New Point(0, 30)
        PALC3.Name = "PALC3"
        PALC3.Size = New Size(108, 32)
        PALC3.TabIndex = 2744
        PALC3.TabStop = False
        PALC3.Text = "Geometry"
        PALC3.Title = "Geometry"
        '
        'LM3D
        '
        LM3D.AutoEllipsis = True
        LM3D.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM3D.Dock = DockStyle.Bottom
        LM3D.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM3D.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM3D.Location = New Point(0, 68)
        LM3D.Margin = New Padding(2, 0, 2, 0)
        LM3D.Name = "LM3D"
        LM3D.Size = New Size(108, 16)
        LM3D.TabIndex = 2662
        LM3D.Text = "Modify Shapes"
        LM3D.TextAlign = ContentAlignment.MiddleCenter
        '
        'PM3E
        '
        PM3E.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM3E.Controls.Add(PIAC3)
        PM3E.Controls.Add(LM3C)
        PM3E.Controls.Add(UABV)
        PM3E.Controls.Add(LABV)
        PM3E.Controls.Add(Label63)
        PM3E.Location = New Point(516, 0)
        PM3E.Margin = New Padding(2, 3, 2, 3)
        PM3E.Name = "PM3E"
        PM3E.Size = New Size(180, 84)
        PM3E.TabIndex = 2683
        '
        'PIAC3
        '
        PIAC3.BackColor = Color.White
        PIAC3.Location = New Point(78, 12)
        PIAC3.Margin = New Padding(2, 3, 2, 3)
        PIAC3.Name = "PIAC3"
        PIAC3.Size = New Size(18, 18)
        PIAC3.TabIndex = 2748
        PIAC3.TabStop = False
        '
        'LM3C
        '
        LM3C.AutoEllipsis = True
        LM3C.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM3C.Dock = DockStyle.Bottom
        LM3C.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM3C.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM3C.Location = New Point(0, 68)
        LM3C.Margin = New Padding(2, 0, 2, 0)
        LM3C.Name = "LM3C"
        LM3C.Size = New Size(180, 16)
        LM3C.TabIndex = 2663
        LM3C.Text = "Air Adjustment"
        LM3C.TextAlign = ContentAlignment.MiddleCenter
        '
        'UABV
        '
        UABV.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        UABV.Font = New Drawing.Font("Segoe UI", 8.75!)
        UABV.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        UABV.Location = New Point(30, 30)
        UABV.Name = "UABV"
        UABV.ScrollSet = 0.0!
        UABV.Size = New Size(112, 16)
        UABV.TabIndex = 2691
        '
        'PM2A
        '
        PM2A.BackColor = Color.White
        PM2A.Controls.Add(PM2F)
        PM2A.Controls.Add(PM2C)
        PM2A.Controls.Add(PM2E)
        PM2A.Controls.Add(PM2B)
        PM2A.Controls.Add(PM2G)
        PM2A.Controls.Add(PM2D)
        PM2A.Location = New Point(204, 84)
        PM2A.Margin = New Padding(2, 3, 2, 3)
        PM2A.Name = "PM2A"
        PM2A.Size = New Size(12, 84)
        PM2A.TabIndex = 2705
        '
        'PM2F
        '
        PM2F.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM2F.Controls.Add(PIAG1)
        PM2F.Controls.Add(PRTA)
        PM2F.Controls.Add(LROB)
        PM2F.Controls.Add(LROA)
        PM2F.Controls.Add(UAOR)
        PM2F.Controls.Add(LM2D)
        PM2F.Controls.Add(LAOR)
        PM2F.Location = New Point(924, 0)
        PM2F.Margin = New Padding(2, 3, 2, 3)
        PM2F.Name = "PM2F"
        PM2F.Size = New Size(150, 84)
        PM2F.TabIndex = 2663
        '
        'PIAG1
        '
        PIAG1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        PIAG1.BackColor = Color.White
        PIAG1.ContextMenuStrip = CMPD
        PIAG1.Location = New Point(96, 12)
        PIAG1.Margin = New Padding(2, 3, 2, 3)
        PIAG1.Name = "PIAG1"
        PIAG1.Size = New Size(20, 20)
        PIAG1.TabIndex = 2689
        PIAG1.TabStop = False
        '
        'PRTA
        '
        PRTA.BackColor = Color.White
        PRTA.Location = New Point(18, 6)
        PRTA.Margin = New Padding(2, 3, 2, 3)
        PRTA.Name = "PRTA"
        PRTA.Size = New Size(16, 16)
        PRTA.TabIndex = 2710
        PRTA.TabStop = False
        '
        'LROB
        '
        LROB.AutoEllipsis = True
        LROB.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LROB.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LROB.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        LROB.Location = New Point(78, 48)
        LROB.Margin = New Padding(2, 0, 2, 0)
        LROB.Name = "LROB"
        LROB.Size = New Size(42, 13)
        LROB.TabIndex = 2667
        LROB.Text = "R90°"
        LROB.TextAlign = ContentAlignment.MiddleCenter
        '
        'LROA
        '
        LROA.AutoEllipsis = True
        LROA.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LROA.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LROA.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        LROA.Location = New Point(6, 48)
        LROA.Margin = New Padding(2, 0, 2, 0)
        LROA.Name = "LROA"
        LROA.Size = New Size(42, 13)
        LROA.TabIndex = 2666
        LROA.Text = "L90°"
        LROA.TextAlign = ContentAlignment.MiddleCenter
        '
        'UAOR
        '
        UAOR.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        UAOR.Font = New Drawing.Font("Segoe UI", 8.75!)
        UAOR.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        UAOR.Location = New Point(6, 30)
        UAOR.Name = "UAOR"
        UAOR.ScrollSet = 0.0!
        UAOR.Size = New Size(112, 16)
        UAOR.TabIndex = 2709
        '
        'LM2D
        '
        LM2D.AutoEllipsis = True
        LM2D.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM2D.Dock = DockStyle.Bottom
        LM2D.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM2D.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM2D.Location = New Point(0, 68)
        LM2D.Margin = New Padding(2, 0, 2, 0)
        LM2D.Name = "LM2D"
        LM2D.Size = New Size(150, 16)
        LM2D.TabIndex = 2663
        LM2D.Text = "Rotation"
        LM2D.TextAlign = ContentAlignment.MiddleCenter
        '
        'LAOR
        '
        LAOR.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LAOR.BorderStyle = BorderStyle.None
        LAOR.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        LAOR.Location = New Point(120, 32)
        LAOR.Margin = New Padding(2, 3, 2, 3)
        LAOR.MaxLength = 4
        LAOR.Name = "LAOR"
        LAOR.Size = New Size(30, 15)
        LAOR.TabIndex = 4
        LAOR.Text = "0"
        LAOR.TextAlign = HorizontalAlignment.Center
        '
        'PM2C
        '
        PM2C.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM2C.Controls.Add(CHVP)
        PM2C.Controls.Add(CVIS)
        PM2C.Controls.Add(CHLC)
        PM2C.Controls.Add(LM2A)
        PM2C.Controls.Add(PictureBox20)
        PM2C.Controls.Add(PictureBox19)
        PM2C.Controls.Add(PictureBox18)
        PM2C.Location = New Point(12, 0)
        PM2C.Margin = New Padding(2, 3, 2, 3)
        PM2C.Name = "PM2C"
        PM2C.Size = New Size(264, 84)
        PM2C.TabIndex = 2668
        '
        'CHVP
        '
        CHVP.AlignCode = 0
        CHVP.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        CHVP.Checked = True
        CHVP.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        CHVP.Location = New Point(180, 30)
        CHVP.Name = "CHVP"
        CHVP.Size = New Size(84, 32)
        CHVP.TabIndex = 2669
        CHVP.Title = "Print Visible"
        '
        'CVIS
        '
        CVIS.AlignCode = 0
        CVIS.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        CVIS.Checked = True
        CVIS.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        CVIS.Location = New Point(90, 30)
        CVIS.Name = "CVIS"
        CVIS.Size = New Size(84, 32)
        CVIS.TabIndex = 2668
        CVIS.Title = "Show Shape"
        '
        'CHLC
        '
        CHLC.AlignCode = 0
        CHLC.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        CHLC.Checked = False
        CHLC.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        CHLC.Location = New Point(0, 30)
        CHLC.Name = "CHLC"
        CHLC.Size = New Size(84, 32)
        CHLC.TabIndex = 2667
        CHLC.Title = "Lock Shape"
        '
        'LM2A
        '
        LM2A.AutoEllipsis = True
        LM2A.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM2A.Dock = DockStyle.Bottom
        LM2A.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM2A.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM2A.Location = New Point(0, 68)
        LM2A.Margin = New Padding(2, 0, 2, 0)
        LM2A.Name = "LM2A"
        LM2A.Size = New Size(264, 16)
        LM2A.TabIndex = 2663
        LM2A.Text = "Shape"
        LM2A.TextAlign = ContentAlignment.MiddleCenter
        '
        'PictureBox20
        '
        PictureBox20.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        PictureBox20.BackColor = Color.White
        PictureBox20.ContextMenuStrip = CMPD
        PictureBox20.Location = New Point(210, 12)
        PictureBox20.Margin = New Padding(2, 3, 2, 3)
        PictureBox20.Name = "PictureBox20"
        PictureBox20.Size = New Size(20, 20)
        PictureBox20.TabIndex = 2688
        PictureBox20.TabStop = False
        '
        'PictureBox19
        '
        PictureBox19.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        PictureBox19.BackColor = Color.White
        PictureBox19.ContextMenuStrip = CMPD
        PictureBox19.Location = New Point(120, 12)
        PictureBox19.Margin = New Padding(2, 3, 2, 3)
        PictureBox19.Name = "PictureBox19"
        PictureBox19.Size = New Size(20, 20)
        PictureBox19.TabIndex = 2687
        PictureBox19.TabStop = False
        '
        'PictureBox18
        '
        PictureBox18.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        PictureBox18.BackColor = Color.White
        PictureBox18.ContextMenuStrip = CMPD
        PictureBox18.Location = New Point(30, 12)
        PictureBox18.Margin = New Padding(2, 3, 2, 3)
        PictureBox18.Name = "PictureBox18"
        PictureBox18.Size = New Size(20, 20)
        PictureBox18.TabIndex = 2686
        PictureBox18.TabStop = False
        '
        'PM2E
        '
        PM2E.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM2E.Controls.Add(PCSQ)
        PM2E.Controls.Add(POTD)
        PM2E.Controls.Add(POTC)
        PM2E.Controls.Add(UOSD)
        PM2E.Controls.Add(UOSC)
        PM2E.Controls.Add(LOTC)
        PM2E.Controls.Add(LOTD)
        PM2E.Controls.Add(LM2C)
        PM2E.Controls.Add(Label24)
        PM2E.Controls.Add(Label8)
        PM2E.Controls.Add(LOSD)
        PM2E.Controls.Add(LOSC)
        PM2E.Location = New Point(444, 0)
        PM2E.Margin = New Padding(2, 3, 2, 3)
        PM2E.Name = "PM2E"
        PM2E.Size = New Size(192, 84)
        PM2E.TabIndex = 2663
        '
        'PCSQ
        '
        PCSQ.BackColor = Color.White
        PCSQ.Location = New Point(30, 66)
        PCSQ.Margin = New Padding(2, 3, 2, 3)
        PCSQ.Name = "PCSQ"
        PCSQ.Size = New Size(16, 16)
        PCSQ.TabIndex = 2739
        PCSQ.TabStop = False
        '
        'POTD
        '
        POTD.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        POTD.Location = New Point(174, 46)
        POTD.Margin = New Padding(2, 3, 2, 3)
        POTD.Name = "POTD"
        POTD.Size = New Size(13, 13)
        POTD.TabIndex = 2738
        POTD.TabStop = False
        '
        'POTC
        '
        POTC.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        POTC.Location = New Point(174, 18)
        POTC.Margin = New Padding(2, 3, 2, 3)
        POTC.Name = "POTC"
        POTC.Size = New Size(13, 13)
        POTC.TabIndex = 2737
        POTC.TabStop = False
        '
        'UOSD
        '
        UOSD.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        UOSD.Font = New Drawing.Font("Segoe UI", 8.75!)
        UOSD.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        UOSD.Location = New Point(30, 42)
        UOSD.Name = "UOSD"
        UOSD.ScrollSet = 0.0!
        UOSD.Size = New Size(112, 16)
        UOSD.TabIndex = 2688
        '
        'UOSC
        '
        UOSC.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        UOSC.Font = New Drawing.Font("Segoe UI", 8.75!)
        UOSC.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        UOSC.Location = New Point(30, 18)
        UOSC.Name = "UOSC"
        UOSC.ScrollSet = 0.0!
        UOSC.Size = New Size(112, 16)
        UOSC.TabIndex = 2687
        '
        'LOTC
        '
        LOTC.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LOTC.BorderStyle = BorderStyle.None
        LOTC.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        LOTC.Location = New Point(144, 20)
        LOTC.Margin = New Padding(2, 3, 2, 3)
        LOTC.MaxLength = 5
        LOTC.Name = "LOTC"
        LOTC.Size = New Size(30, 15)
        LOTC.TabIndex = 2
        LOTC.Text = "0"
        LOTC.TextAlign = HorizontalAlignment.Center
        '
        'LOTD
        '
        LOTD.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LOTD.BorderStyle = BorderStyle.None
        LOTD.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        LOTD.Location = New Point(144, 44)
        LOTD.Margin = New Padding(2, 3, 2, 3)
        LOTD.MaxLength = 5
        LOTD.Name = "LOTD"
        LOTD.Size = New Size(30, 15)
        LOTD.TabIndex = 3
        LOTD.Text = "0"
        LOTD.TextAlign = HorizontalAlignment.Center
        '
        'LM2C
        '
        LM2C.AutoEllipsis = True
        LM2C.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM2C.Dock = DockStyle.Bottom
        LM2C.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM2C.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM2C.Location = New Point(0, 68)
        LM2C.Margin = New Padding(2, 0, 2, 0)
        LM2C.Name = "LM2C"
        LM2C.Size = New Size(192, 16)
        LM2C.TabIndex = 2628
        LM2C.Text = "Dimension"
        LM2C.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Label24.AutoEllipsis = True
        Label24.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Label24.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        Label24.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Label24.Location = New Point(6, 18)
        Label24.Margin = New Padding(2, 0, 2, 0)
        Label24.Name = "Label24"
        Label24.Size = New Size(24, 16)
        Label24.TabIndex = 2660
        Label24.Text = "W"
        Label24.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Label8.AutoEllipsis = True
        Label8.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Label8.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        Label8.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Label8.Location = New Point(6, 42)
        Label8.Margin = New Padding(2, 0, 2, 0)
        Label8.Name = "Label8"
        Label8.Size = New Size(24, 16)
        Label8.TabIndex = 2661
        Label8.Text = "H"
        Label8.TextAlign = ContentAlignment.MiddleCenter
        '
        'LOSD
        '
        LOSD.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LOSD.BorderStyle = BorderStyle.None
        LOSD.Enabled = False
        LOSD.Font = New Drawing.Font("Segoe UI Semibold", 8.0!, FontStyle.Bold)
        LOSD.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        LOSD.Location = New Point(138, 0)
        LOSD.Margin = New Padding(2, 3, 2, 3)
        LOSD.MaxLength = 5
        LOSD.Name = "LOSD"
        LOSD.Size = New Size(30, 15)
        LOSD.TabIndex = 103
        LOSD.Text = "0"
        LOSD.TextAlign = HorizontalAlignment.Center
        LOSD.Visible = False
        '
        'LOSC
        '
        LOSC.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LOSC.BorderStyle = BorderStyle.None
        LOSC.Enabled = False
        LOSC.Font = New Drawing.Font("Segoe UI Semibold", 8.0!, FontStyle.Bold)
        LOSC.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        LOSC.Location = New Point(102, 0)
        LOSC.Margin = New Padding(2, 3, 2, 3)
        LOSC.MaxLength = 5
        LOSC.Name = "LOSC"
        LOSC.Size = New Size(30, 15)
        LOSC.TabIndex = 102
        LOSC.Text = "0"
        LOSC.TextAlign = HorizontalAlignment.Center
        LOSC.Visible = False
        '
        'PM2B
        '
        PM2B.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM2B.Location = New Point(0, 0)
        PM2B.Margin = New Padding(2, 3, 2, 3)
        PM2B.Name = "PM2B"
        PM2B.Size = New Size(16, 16)
        PM2B.TabIndex = 2680
        PM2B.TabStop = False
        '
        'PM2G
        '
        PM2G.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM2G.Controls.Add(CHMA)
        PM2G.Controls.Add(CHMC)
        PM2G.Controls.Add(LM2E)
        PM2G.Controls.Add(CHMB)
        PM2G.Controls.Add(PictureBox21)
        PM2G.Controls.Add(PictureBox22)
        PM2G.Controls.Add(PictureBox23)
        PM2G.Location = New Point(654, 0)
        PM2G.Margin = New Padding(2, 3, 2, 3)
        PM2G.Name = "PM2G"
        PM2G.Size = New Size(252, 84)
        PM2G.TabIndex = 2664
        '
        'CHMA
        '
        CHMA.AlignCode = 0
        CHMA.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        CHMA.Checked = True
        CHMA.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        CHMA.Location = New Point(6, 30)
        CHMA.Name = "CHMA"
        CHMA.Size = New Size(78, 32)
        CHMA.TabIndex = 2672
        CHMA.Title = "Standard"
        '
        'CHMC
        '
        CHMC.AlignCode = 0
        CHMC.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        CHMC.Checked = False
        CHMC.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        CHMC.Location = New Point(174, 30)
        CHMC.Name = "CHMC"
        CHMC.Size = New Size(78, 32)
        CHMC.TabIndex = 2674
        CHMC.Title = "Horizontal"
        '
        'LM2E
        '
        LM2E.AutoEllipsis = True
        LM2E.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM2E.Dock = DockStyle.Bottom
        LM2E.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM2E.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM2E.Location = New Point(0, 68)
        LM2E.Margin = New Padding(2, 0, 2, 0)
        LM2E.Name = "LM2E"
        LM2E.Size = New Size(252, 16)
        LM2E.TabIndex = 2663
        LM2E.Text = "Flip"
        LM2E.TextAlign = ContentAlignment.MiddleCenter
        '
        'CHMB
        '
        CHMB.AlignCode = 0
        CHMB.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        CHMB.Checked = False
        CHMB.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        CHMB.Location = New Point(90, 30)
        CHMB.Name = "CHMB"
        CHMB.Size = New Size(78, 32)
        CHMB.TabIndex = 2673
        CHMB.Title = "Vertical"
        '
        'PictureBox21
        '
        PictureBox21.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        PictureBox21.BackColor = Color.White
        PictureBox21.ContextMenuStrip = CMPD
        PictureBox21.Location = New Point(204, 12)
        PictureBox21.Margin = New Padding(2, 3, 2, 3)
        PictureBox21.Name = "PictureBox21"
        PictureBox21.Size = New Size(20, 20)
        PictureBox21.TabIndex = 2691
        PictureBox21.TabStop = False
        '
        'PictureBox22
        '
        PictureBox22.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        PictureBox22.BackColor = Color.White
        PictureBox22.ContextMenuStrip = CMPD
        PictureBox22.Location = New Point(114, 12)
        PictureBox22.Margin = New Padding(2, 3, 2, 3)
        PictureBox22.Name = "PictureBox22"
        PictureBox22.Size = New Size(20, 20)
        PictureBox22.TabIndex = 2690
        PictureBox22.TabStop = False
        '
        'PictureBox23
        '
        PictureBox23.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        PictureBox23.BackColor = Color.White
        PictureBox23.ContextMenuStrip = CMPD
        PictureBox23.Location = New Point(30, 12)
        PictureBox23.Margin = New Padding(2, 3, 2, 3)
        PictureBox23.Name = "PictureBox23"
        PictureBox23.Size = New Size(20, 20)
        PictureBox23.TabIndex = 2689
        PictureBox23.TabStop = False
        '
        'PM2D
        '
        PM2D.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        PM2D.Controls.Add(LOTB)
        PM2D.Controls.Add(LOTA)
        PM2D.Controls.Add(LM2B)
        PM2D.Controls.Add(Label15)
        PM2D.Controls.Add(Label16)
        PM2D.Controls.Add(POVY)
        PM2D.Controls.Add(POTY)
        PM2D.Controls.Add(POTX)
        PM2D.Controls.Add(POVX)
        PM2D.Controls.Add(LOSA)
        PM2D.Controls.Add(LOSB)
        PM2D.Location = New Point(294, 0)
        PM2D.Margin = New Padding(2, 3, 2, 3)
        PM2D.Name = "PM2D"
        PM2D.Size = New Size(132, 84)
        PM2D.TabIndex = 2662
        '
        'LOTB
        '
        LOTB.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LOTB.BorderStyle = BorderStyle.None
        LOTB.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        LOTB.Location = New Point(96, 30)
        LOTB.Margin = New Padding(2, 3, 2, 3)
        LOTB.MaxLength = 5
        LOTB.Name = "LOTB"
        LOTB.Size = New Size(36, 15)
        LOTB.TabIndex = 1
        LOTB.Text = "0"
        LOTB.TextAlign = HorizontalAlignment.Center
        '
        'LOTA
        '
        LOTA.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LOTA.BorderStyle = BorderStyle.None
        LOTA.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        LOTA.Location = New Point(30, 30)
        LOTA.Margin = New Padding(2, 3, 2, 3)
        LOTA.MaxLength = 5
        LOTA.Name = "LOTA"
        LOTA.Size = New Size(36, 15)
        LOTA.TabIndex = 0
        LOTA.Text = "0"
        LOTA.TextAlign = HorizontalAlignment.Center
        '
        'LM2B
        '
        LM2B.AutoEllipsis = True
        LM2B.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        LM2B.Dock = DockStyle.Bottom
        LM2B.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        LM2B.ForeColor = Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        LM2B.Location = New Point(0, 68)
        LM2B.Margin = New Padding(2, 0, 2, 0)
        LM2B.Name = "LM2B"
        LM2B.Size = New Size(132, 16)
        LM2B.TabIndex = 2662
        LM2B.Text = "Position"
        LM2B.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Label15.AutoEllipsis = True
        Label15.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Label15.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        Label15.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Label15.Location = New Point(72, 30)
        Label15.Margin = New Padding(2, 0, 2, 0)
        Label15.Name = "Label15"
        Label15.Size = New Size(18, 13)
        Label15.TabIndex = 138
        Label15.Text = "Y"
        Label15.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Label16.AutoEllipsis = True
        Label16.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Label16.Font = New Drawing.Font("Segoe UI", 7.25!, FontStyle.Bold)
        Label16.ForeColor = Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Label16.Location = New Point(6, 30)
        Label16.Margin = New Padding(2, 0, 2, 0)
        Label16.Name = "Label16"
        Label16.Size = New Size(18, 13)
        Label16.TabIndex = 137
        Label16.Text = "X"
        Label16.TextAlign = ContentAlignment.MiddleCenter
        '
        'POVY
        '
        POVY.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        POVY.Location = New Point(106, 15)
        POVY.Margin = New Padding(2, 3, 2, 3)
        POVY.Name = "POVY"
        POVY.Size = New Size(13, 13)
        POVY.TabIndex = 2741
        POVY.TabStop = False
        '
        'POTY
        '
        POTY.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        POTY.Location = New Point(106, 45)
        POTY.Margin = New Padding(2, 3, 2, 3)
        POTY.Name = "POTY"
        POTY.Size = New Size(13, 13)
        POTY.TabIndex = 2739
        POTY.TabStop = False
        '
        'POTX
        '
        POTX.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        POTX.Location = New Point(40, 45)
        POTX.Margin = New Padding(2, 3, 2, 3)
        POTX.Name = "POTX"
        POTX.Size = New Size(13, 13)
        POTX.TabIndex = 2738
        POTX.TabStop = False
        '
        'POVX
        '
        POVX.BackColor = Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        POVX.Location = New Point(40, 15)
        POVX.Margin = New Padding(2, 3, 2, 3)
        POVX.Name = "POVX"
        POVX.Size = New Size(13, 13)
        POVX.TabIndex = 2740
        POVX.TabStop = False
        '
        'OU10
        '
        OU10.BackColor = Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(81, Byte), Integer), CType(CType(0, Byte), Integer))
        OU10.Dock = DockStyle.Top
        OU10.Location = New Point(20, 45)
    End Sub
End Class
