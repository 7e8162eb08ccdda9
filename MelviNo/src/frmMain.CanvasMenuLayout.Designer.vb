Partial Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        CType(Me.PCOG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pEdge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PVA2.SuspendLayout()
        CType(Me.PCOH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pBlend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOJ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PVA1.SuspendLayout()
        CType(Me.pGradient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PVA7.SuspendLayout()
        CType(Me.PIREF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCON, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PVA3.SuspendLayout()
        CType(Me.pHatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIHAS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTLF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTLC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTLE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTLD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTLA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PEGR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMHA.SuspendLayout()
        Me.PM6A.SuspendLayout()
        Me.PM6H.SuspendLayout()
        CType(Me.PIAM2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALG3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCWRT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM6E.SuspendLayout()
        CType(Me.PHDE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALG2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM6G.SuspendLayout()
        CType(Me.PBCP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM6F.SuspendLayout()
        Me.PM6C.SuspendLayout()
        CType(Me.PIAM1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PNGD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PHSG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PM6B, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM3A.SuspendLayout()
        Me.PM3H.SuspendLayout()
        CType(Me.PIAC5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALC5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM3G.SuspendLayout()
        CType(Me.PIAC4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALC4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM3C.SuspendLayout()
        CType(Me.PNDS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM3D.SuspendLayout()
        CType(Me.PIAC1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALC2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALC1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PM3B, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM3F.SuspendLayout()
        CType(Me.PIAC2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALC3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM3E.SuspendLayout()
        CType(Me.PIAC3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM2A.SuspendLayout()
        Me.PM2F.SuspendLayout()
        CType(Me.PIAG1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PRTA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM2C.SuspendLayout()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM2E.SuspendLayout()
        CType(Me.PCSQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POTD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POTC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PM2B, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM2G.SuspendLayout()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM2D.SuspendLayout()
        CType(Me.POVY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POTY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POTX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POVX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OU10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM1A.SuspendLayout()
        Me.PM1G.SuspendLayout()
        CType(Me.PIAA5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALB13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALB12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALB11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM1F.SuspendLayout()
        CType(Me.PIAA4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALB10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALB9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALB8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM1E.SuspendLayout()
        CType(Me.PIAA3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALB7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALB6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALB5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM1C.SuspendLayout()
        CType(Me.PIAA1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALB2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIDRM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PM1B, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM1D.SuspendLayout()
        CType(Me.PIAA2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALB4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALB3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBUI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM7A.SuspendLayout()
        CType(Me.PALF12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALF11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALF10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALF9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALF8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALF7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALF6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALF5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALF4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALF3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALF1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PM7B, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM8A.SuspendLayout()
        CType(Me.PM8B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PM5B, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM5D.SuspendLayout()
        CType(Me.PCCL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM5E.SuspendLayout()
        CType(Me.PCOE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM5C.SuspendLayout()
        CType(Me.PIAE1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALE1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM5F.SuspendLayout()
        CType(Me.pPenSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM5G.SuspendLayout()
        CType(Me.pPalette, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM5H.SuspendLayout()
        CType(Me.PDRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PDRD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PDRA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PDRC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PDRB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM5A.SuspendLayout()
        Me.PNTM.SuspendLayout()
        CType(Me.PETM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMSO.SuspendLayout()
        Me.CMRL.SuspendLayout()
        CType(Me.PM4B, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM4C.SuspendLayout()
        CType(Me.PIAD1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM4E.SuspendLayout()
        CType(Me.PIAD4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PRTB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM4D.SuspendLayout()
        CType(Me.PTAF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTAE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTAB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTAD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTAA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTAC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM4F.SuspendLayout()
        CType(Me.PTSA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTSC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTSE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTSB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTSD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM4G.SuspendLayout()
        CType(Me.PIAD2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALD2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALD1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PM4A.SuspendLayout()
        Me.PM4H.SuspendLayout()
        CType(Me.PIAD3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PRCH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALD4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PALD3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PRINS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMRT.SuspendLayout()
        CType(Me.PCM1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMTX.SuspendLayout()
        Me.CMDS.SuspendLayout()
        Me.CMGD.SuspendLayout()
        CType(Me.PEAB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PNAC.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSAVE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LE02
        '
        Me.LE02.AutoEllipsis = True
        Me.LE02.BackColor = System.Drawing.Color.White
        Me.LE02.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LE02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LE02.Location = New System.Drawing.Point(0, 54)
        Me.LE02.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LE02.Name = "LE02"
        Me.LE02.Size = New System.Drawing.Size(138, 24)
        Me.LE02.TabIndex = 4
        Me.LE02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LE01
        '
        Me.LE01.AutoEllipsis = True
        Me.LE01.BackColor = System.Drawing.Color.White
        Me.LE01.Font = New System.Drawing.Font("Segoe UI Semibold", 10.25!, System.Drawing.FontStyle.Bold)
        Me.LE01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LE01.Location = New System.Drawing.Point(12, 30)
        Me.LE01.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LE01.Name = "LE01"
        Me.LE01.Size = New System.Drawing.Size(126, 24)
        Me.LE01.TabIndex = 5
        Me.LE01.Text = "Menu"
        Me.LE01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PRISC
        '
        Me.PRISC.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(65, Byte), Integer))
        Me.PRISC.Location = New System.Drawing.Point(6, 30)
        Me.PRISC.Name = "PRISC"
        Me.PRISC.Size = New System.Drawing.Size(5, 24)
        Me.PRISC.TabIndex = 6
        Me.PRISC.TabStop = False
        '
        'LE03
        '
        Me.LE03.AutoEllipsis = True
        Me.LE03.BackColor = System.Drawing.Color.White
        Me.LE03.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LE03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LE03.Location = New System.Drawing.Point(0, 78)
        Me.LE03.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LE03.Name = "LE03"
        Me.LE03.Size = New System.Drawing.Size(138, 24)
        Me.LE03.TabIndex = 7
        Me.LE03.Text = "Gradient Brush"
        Me.LE03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LE04
        '
        Me.LE04.AutoEllipsis = True
        Me.LE04.BackColor = System.Drawing.Color.White
        Me.LE04.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LE04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LE04.Location = New System.Drawing.Point(0, 102)
        Me.LE04.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LE04.Name = "LE04"
        Me.LE04.Size = New System.Drawing.Size(138, 24)
        Me.LE04.TabIndex = 8
        Me.LE04.Text = "Blend Colors"
        Me.LE04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LE05
        '
        Me.LE05.AutoEllipsis = True
        Me.LE05.BackColor = System.Drawing.Color.White
        Me.LE05.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LE05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LE05.Location = New System.Drawing.Point(0, 126)
        Me.LE05.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LE05.Name = "LE05"
        Me.LE05.Size = New System.Drawing.Size(138, 24)
        Me.LE05.TabIndex = 9
        Me.LE05.Text = "Hatch Texture"
        Me.LE05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LE09
        '
        Me.LE09.AutoEllipsis = True
        Me.LE09.BackColor = System.Drawing.Color.White
        Me.LE09.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LE09.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LE09.Location = New System.Drawing.Point(0, 222)
        Me.LE09.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LE09.Name = "LE09"
        Me.LE09.Size = New System.Drawing.Size(138, 24)
        Me.LE09.TabIndex = 13
        Me.LE09.Text = "Visual Effects"
        Me.LE09.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LE08
        '
        Me.LE08.AutoEllipsis = True
        Me.LE08.BackColor = System.Drawing.Color.White
        Me.LE08.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LE08.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LE08.Location = New System.Drawing.Point(0, 198)
        Me.LE08.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LE08.Name = "LE08"
        Me.LE08.Size = New System.Drawing.Size(138, 24)
        Me.LE08.TabIndex = 12
        Me.LE08.Text = "Smooth Light"
        Me.LE08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LE07
        '
        Me.LE07.AutoEllipsis = True
        Me.LE07.BackColor = System.Drawing.Color.White
        Me.LE07.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LE07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LE07.Location = New System.Drawing.Point(0, 174)
        Me.LE07.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LE07.Name = "LE07"
        Me.LE07.Size = New System.Drawing.Size(138, 24)
        Me.LE07.TabIndex = 11
        Me.LE07.Text = "Shadow Drop"
        Me.LE07.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LE06
        '
        Me.LE06.AutoEllipsis = True
        Me.LE06.BackColor = System.Drawing.Color.White
        Me.LE06.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LE06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LE06.Location = New System.Drawing.Point(0, 150)
        Me.LE06.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LE06.Name = "LE06"
        Me.LE06.Size = New System.Drawing.Size(138, 24)
        Me.LE06.TabIndex = 10
        Me.LE06.Text = "Edge Variant"
        Me.LE06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pPANB
        '
        Me.pPANB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pPANB.BackColor = System.Drawing.Color.White
        Me.pPANB.Controls.Add(Me.PLDA)
        Me.pPANB.Controls.Add(Me.PRUX)
        Me.pPANB.Controls.Add(Me.PRUA)
        Me.pPANB.Controls.Add(Me.PRUB)
        Me.pPANB.Location = New System.Drawing.Point(144, 18)
        Me.pPANB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pPANB.Name = "pPANB"
        Me.pPANB.Size = New System.Drawing.Size(684, 448)
        Me.pPANB.TabIndex = 2599
        '
        'PLDA
        '
        Me.PLDA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PLDA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PLDA.Controls.Add(Me.PNSN)
        Me.PLDA.Controls.Add(Me.PNZO)
        Me.PLDA.Controls.Add(Me.PNCL)
        Me.PLDA.Controls.Add(Me.PNIM)
        Me.PLDA.Controls.Add(Me.pHOLD)
        Me.PLDA.Controls.Add(Me.PNSD)
        Me.PLDA.Controls.Add(Me.PNSS)
        Me.PLDA.Location = New System.Drawing.Point(18, 18)
        Me.PLDA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PLDA.Name = "PLDA"
        Me.PLDA.Size = New System.Drawing.Size(660, 424)
        Me.PLDA.TabIndex = 2599
        '
        'PNSN
        '
        Me.PNSN.BackColor = System.Drawing.Color.White
        Me.PNSN.Controls.Add(Me.UStyle2)
        Me.PNSN.Controls.Add(Me.PPSN)
        Me.PNSN.Location = New System.Drawing.Point(198, 336)
        Me.PNSN.Name = "PNSN"
        Me.PNSN.Size = New System.Drawing.Size(90, 90)
        Me.PNSN.TabIndex = 2743
        '
        'UStyle2
        '
        Me.UStyle2.BackColor = System.Drawing.Color.White
        Me.UStyle2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UStyle2.Location = New System.Drawing.Point(6, 30)
        Me.UStyle2.Name = "UStyle2"
        Me.UStyle2.Size = New System.Drawing.Size(78, 54)
        Me.UStyle2.TabIndex = 2694
        '
        'PPSN
        '
        Me.PPSN.BackColor = System.Drawing.Color.White
        Me.PPSN.Dock = System.Windows.Forms.DockStyle.Top
        Me.PPSN.Location = New System.Drawing.Point(0, 0)
        Me.PPSN.Name = "PPSN"
        Me.PPSN.Size = New System.Drawing.Size(90, 24)
        Me.PPSN.TabIndex = 2693
        Me.PPSN.TabStop = False
        '
        'PNZO
        '
        Me.PNZO.BackColor = System.Drawing.Color.White
        Me.PNZO.Controls.Add(Me.PZOOM)
        Me.PNZO.Controls.Add(Me.PPZO)
        Me.PNZO.Location = New System.Drawing.Point(492, 102)
        Me.PNZO.Name = "PNZO"
        Me.PNZO.Size = New System.Drawing.Size(90, 90)
        Me.PNZO.TabIndex = 2741
        Me.PNZO.Visible = False
        '
        'PZOOM
        '
        Me.PZOOM.BackColor = System.Drawing.Color.White
        Me.PZOOM.ContextMenuStrip = Me.CMPD
        Me.PZOOM.Location = New System.Drawing.Point(6, 30)
        Me.PZOOM.Name = "PZOOM"
        Me.PZOOM.Size = New System.Drawing.Size(78, 54)
        Me.PZOOM.TabIndex = 2755
        Me.PZOOM.TabStop = False
        '
        'CMPD
        '
        Me.CMPD.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMPD.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdminToolStripMenuItem, Me.FileToolStripMenuItem, Me.ToolStripMenuItem15, Me.CopyObjectToolStripMenuItem, Me.CutShapesToolStripMenuItem, Me.PasteShapesToolStripMenuItem, Me.ToolStripMenuItem4, Me.DeleteObjectToolStripMenuItem, Me.ToolStripMenuItem5, Me.ColorsToolStripMenuItem, Me.StyleToolStripMenuItem, Me.TextToolStripMenuItem, Me.ToolStripMenuItem33, Me.BackgroundToolStripMenuItem, Me.ImageToolStripMenuItem, Me.TextureToolStripMenuItem, Me.ToolStripMenuItem2, Me.ShapePositionToolStripMenuItem, Me.ShapeAlignToolStripMenuItem, Me.MultipleResizeToolStripMenuItem, Me.ToolStripMenuItem7, Me.SquareRatioToolStripMenuItem, Me.SquareShapeToolStripMenuItem, Me.ZorderToolStripMenuItem, Me.LinksToolStripMenuItem, Me.ToolStripMenuItem1, Me.UndoToolStripMenuItem, Me.ToolStripMenuItem8, Me.GridToolStripMenuItem, Me.ShowToolStripMenuItem, Me.ToolStripMenuItem26, Me.MarkAllToolStripMenuItem, Me.DeselectToolStripMenuItem})
        Me.CMPD.Name = "CMPD"
        Me.CMPD.Size = New System.Drawing.Size(184, 586)
        '
        'AdminToolStripMenuItem
        '
        Me.AdminToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenerateThumbnailToolStripMenuItem, Me.AD03ToolStripMenuItem, Me.AD01ToolStripMenuItem, Me.ToolStripMenuItem65, Me.RegionDataImageToolStripMenuItem, Me.AD05ToolStripMenuItem, Me.AD02ToolStripMenuItem, Me.AD04ToolStripMenuItem, Me.ToolStripMenuItem67, Me.AD06ToolStripMenuItem, Me.AD07ToolStripMenuItem, Me.ToolStripMenuItem66, Me.AD08ToolStripMenuItem, Me.AD09ToolStripMenuItem, Me.ToolStripMenuItem68, Me.AD11ToolStripMenuItem, Me.AD10ToolStripMenuItem, Me.AD12ToolStripMenuItem, Me.ToolStripMenuItem83, Me.AD13ToolStripMenuItem, Me.Ad14ToolStripMenuItem, Me.Ad15ToolStripMenuItem, Me.AD16ToolStripMenuItem})
        Me.AdminToolStripMenuItem.Name = "AdminToolStripMenuItem"
        Me.AdminToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AdminToolStripMenuItem.Text = "Admin"
        '
        'AD03ToolStripMenuItem
        '
        Me.AD03ToolStripMenuItem.Name = "AD03ToolStripMenuItem"
        Me.AD03ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AD03ToolStripMenuItem.Text = "Set Default Settings"
        '
        'AD01ToolStripMenuItem
        '
        Me.AD01ToolStripMenuItem.Name = "AD01ToolStripMenuItem"
        Me.AD01ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AD01ToolStripMenuItem.Text = "Display Zero Calibration"
        '
        'ToolStripMenuItem65
        '
        Me.ToolStripMenuItem65.Name = "ToolStripMenuItem65"
        Me.ToolStripMenuItem65.Size = New System.Drawing.Size(197, 6)
        '
        'RegionDataImageToolStripMenuItem
        '
        Me.RegionDataImageToolStripMenuItem.Name = "RegionDataImageToolStripMenuItem"
        Me.RegionDataImageToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.RegionDataImageToolStripMenuItem.Text = "Region Data Image"
        '
        'AD05ToolStripMenuItem
        '
        Me.AD05ToolStripMenuItem.Name = "AD05ToolStripMenuItem"
        Me.AD05ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AD05ToolStripMenuItem.Text = "Copy Shape Code"
        '
        'AD02ToolStripMenuItem
        '
        Me.AD02ToolStripMenuItem.Name = "AD02ToolStripMenuItem"
        Me.AD02ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AD02ToolStripMenuItem.Text = "Create Variantlist"
        '
        'AD04ToolStripMenuItem
        '
        Me.AD04ToolStripMenuItem.Name = "AD04ToolStripMenuItem"
        Me.AD04ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AD04ToolStripMenuItem.Text = "Get ShortcutKeys"
        '
        'ToolStripMenuItem67
        '
        Me.ToolStripMenuItem67.Name = "ToolStripMenuItem67"
        Me.ToolStripMenuItem67.Size = New System.Drawing.Size(197, 6)
        '
        'AD06ToolStripMenuItem
        '
        Me.AD06ToolStripMenuItem.Name = "AD06ToolStripMenuItem"
        Me.AD06ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AD06ToolStripMenuItem.Text = "Texture Resize"
        '
        'AD07ToolStripMenuItem
        '
        Me.AD07ToolStripMenuItem.Name = "AD07ToolStripMenuItem"
        Me.AD07ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AD07ToolStripMenuItem.Text = "Clipart Stamp"
        '
        'ToolStripMenuItem66
        '
        Me.ToolStripMenuItem66.Name = "ToolStripMenuItem66"
        Me.ToolStripMenuItem66.Size = New System.Drawing.Size(197, 6)
        '
        'AD08ToolStripMenuItem
        '
        Me.AD08ToolStripMenuItem.Checked = True
        Me.AD08ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AD08ToolStripMenuItem.Name = "AD08ToolStripMenuItem"
        Me.AD08ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AD08ToolStripMenuItem.Text = "Save in Templates"
        '
        'AD09ToolStripMenuItem
        '
        Me.AD09ToolStripMenuItem.Name = "AD09ToolStripMenuItem"
        Me.AD09ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AD09ToolStripMenuItem.Text = "Resave All Templates"
        '
        'ToolStripMenuItem68
        '
        Me.ToolStripMenuItem68.Name = "ToolStripMenuItem68"
        Me.ToolStripMenuItem68.Size = New System.Drawing.Size(197, 6)
        '
        'AD11ToolStripMenuItem
        '
        Me.AD11ToolStripMenuItem.Name = "AD11ToolStripMenuItem"
        Me.AD11ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AD11ToolStripMenuItem.Text = "As Free Templates"
        '
        'AD10ToolStripMenuItem
        '
        Me.AD10ToolStripMenuItem.Name = "AD10ToolStripMenuItem"
        Me.AD10ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AD10ToolStripMenuItem.Text = "Template for Danish"
        '
        'AD12ToolStripMenuItem
        '
        Me.AD12ToolStripMenuItem.Name = "AD12ToolStripMenuItem"
        Me.AD12ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AD12ToolStripMenuItem.Text = "Disarming White Colors"
        '
        'ToolStripMenuItem83
        '
        Me.ToolStripMenuItem83.Name = "ToolStripMenuItem83"
        Me.ToolStripMenuItem83.Size = New System.Drawing.Size(197, 6)
        '
        'AD13ToolStripMenuItem
        '
        Me.AD13ToolStripMenuItem.Name = "AD13ToolStripMenuItem"
        Me.AD13ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AD13ToolStripMenuItem.Text = "Fix Text Location"
        '
        'Ad14ToolStripMenuItem
        '
        Me.Ad14ToolStripMenuItem.Name = "Ad14ToolStripMenuItem"
        Me.Ad14ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.Ad14ToolStripMenuItem.Text = "Override Max Items"
        '
        'Ad15ToolStripMenuItem
        '
        Me.Ad15ToolStripMenuItem.Name = "Ad15ToolStripMenuItem"
        Me.Ad15ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.Ad15ToolStripMenuItem.Text = "Community Group"
        '
        'AD16ToolStripMenuItem
        '
        Me.AD16ToolStripMenuItem.Name = "AD16ToolStripMenuItem"
        Me.AD16ToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AD16ToolStripMenuItem.Text = "Edit Tooltip..."
        '
        'GenerateThumbnailToolStripMenuItem
        '
        Me.GenerateThumbnailToolStripMenuItem.Name = "GenerateThumbnailToolStripMenuItem"
        Me.GenerateThumbnailToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.GenerateThumbnailToolStripMenuItem.Text = "Generate Thumbnail"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.NewEmptyProjectToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripMenuItem44, Me.ShowWizardToolStripMenuItem, Me.ToolStripMenuItem70, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.SaveAsTransparentToolStripMenuItem, Me.ToolStripMenuItem18, Me.OpenNewWindowToolStripMenuItem, Me.OpenStudioViewerToolStripMenuItem, Me.ToolStripMenuItem19, Me.PrintNowToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintSettingsToolStripMenuItem, Me.ToolStripMenuItem24, Me.PrinterToolStripMenuItem, Me.ToolStripMenuItem20, Me.TemplatesToolStripMenuItem, Me.PagesToolStripMenuItem, Me.ToolStripMenuItem80, Me.ClearBoardToolStripMenuItem, Me.ResetShapeToolStripMenuItem, Me.ToolStripMenuItem21, Me.ExportSelectedToolStripMenuItem, Me.ExportAllToolStripMenuItem, Me.ImportFileToolStripMenuItem, Me.ToolStripMenuItem57, Me.MoreOptionsToolStripMenuItem, Me.ToolStripMenuItem16, Me.CalvavexStudioHelpToolStripMenuItem, Me.CloseCreativeStudioToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.None
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'NewEmptyProjectToolStripMenuItem
        '
        Me.NewEmptyProjectToolStripMenuItem.Name = "NewEmptyProjectToolStripMenuItem"
        Me.NewEmptyProjectToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.NewEmptyProjectToolStripMenuItem.Text = "New Empty Project"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'ToolStripMenuItem44
        '
        Me.ToolStripMenuItem44.Name = "ToolStripMenuItem44"
        Me.ToolStripMenuItem44.Size = New System.Drawing.Size(226, 6)
        '
        'ShowWizardToolStripMenuItem
        '
        Me.ShowWizardToolStripMenuItem.Name = "ShowWizardToolStripMenuItem"
        Me.ShowWizardToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.ShowWizardToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ShowWizardToolStripMenuItem.Text = "Show Wizard"
        '
        'ToolStripMenuItem70
        '
        Me.ToolStripMenuItem70.Name = "ToolStripMenuItem70"
        Me.ToolStripMenuItem70.Size = New System.Drawing.Size(226, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save as"
        '
        'SaveAsTransparentToolStripMenuItem
        '
        Me.SaveAsTransparentToolStripMenuItem.Name = "SaveAsTransparentToolStripMenuItem"
        Me.SaveAsTransparentToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SaveAsTransparentToolStripMenuItem.Text = "Transparent background"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(226, 6)
        '
        'OpenNewWindowToolStripMenuItem
        '
        Me.OpenNewWindowToolStripMenuItem.Name = "OpenNewWindowToolStripMenuItem"
        Me.OpenNewWindowToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.OpenNewWindowToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.OpenNewWindowToolStripMenuItem.Text = "Open New Window"
        '
        'OpenStudioViewerToolStripMenuItem
        '
        Me.OpenStudioViewerToolStripMenuItem.Name = "OpenStudioViewerToolStripMenuItem"
        Me.OpenStudioViewerToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.OpenStudioViewerToolStripMenuItem.Text = "Open Studio Viewer"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(226, 6)
        '
        'PrintNowToolStripMenuItem
        '
        Me.PrintNowToolStripMenuItem.Name = "PrintNowToolStripMenuItem"
        Me.PrintNowToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintNowToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.PrintNowToolStripMenuItem.Text = "Print Now"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Preview"
        '
        'PrintSettingsToolStripMenuItem
        '
        Me.PrintSettingsToolStripMenuItem.Name = "PrintSettingsToolStripMenuItem"
        Me.PrintSettingsToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.PrintSettingsToolStripMenuItem.Text = "Print Settings"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(226, 6)
        '
        'PrinterToolStripMenuItem
        '
        Me.PrinterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IncludeCanvasEdgeToolStripMenuItem, Me.IncludeEdgeFrameToolStripMenuItem, Me.IncludeImageGridToolStripMenuItem, Me.ToolStripMenuItem43, Me.PrintOnlyInsideFrameToolStripMenuItem, Me.DisableImageQualityToolStripMenuItem})
        Me.PrinterToolStripMenuItem.Name = "PrinterToolStripMenuItem"
        Me.PrinterToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.PrinterToolStripMenuItem.Text = "Printer"
        '
        'IncludeCanvasEdgeToolStripMenuItem
        '
        Me.IncludeCanvasEdgeToolStripMenuItem.Name = "IncludeCanvasEdgeToolStripMenuItem"
        Me.IncludeCanvasEdgeToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.IncludeCanvasEdgeToolStripMenuItem.Text = "Include Canvas frame"
        '
        'IncludeEdgeFrameToolStripMenuItem
        '
        Me.IncludeEdgeFrameToolStripMenuItem.Name = "IncludeEdgeFrameToolStripMenuItem"
        Me.IncludeEdgeFrameToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.IncludeEdgeFrameToolStripMenuItem.Text = "Include edge templates"
        '
        'IncludeImageGridToolStripMenuItem
        '
        Me.IncludeImageGridToolStripMenuItem.Name = "IncludeImageGridToolStripMenuItem"
        Me.IncludeImageGridToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.IncludeImageGridToolStripMenuItem.Text = "Include Gridlines..."
        '
        'ToolStripMenuItem43
        '
        Me.ToolStripMenuItem43.Name = "ToolStripMenuItem43"
        Me.ToolStripMenuItem43.Size = New System.Drawing.Size(194, 6)
        '
        'PrintOnlyInsideFrameToolStripMenuItem
        '
        Me.PrintOnlyInsideFrameToolStripMenuItem.Checked = True
        Me.PrintOnlyInsideFrameToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PrintOnlyInsideFrameToolStripMenuItem.Name = "PrintOnlyInsideFrameToolStripMenuItem"
        Me.PrintOnlyInsideFrameToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.PrintOnlyInsideFrameToolStripMenuItem.Text = "Print only inside frame"
        '
        'DisableImageQualityToolStripMenuItem
        '
        Me.DisableImageQualityToolStripMenuItem.Name = "DisableImageQualityToolStripMenuItem"
        Me.DisableImageQualityToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.DisableImageQualityToolStripMenuItem.Text = "Disable Image Quality"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(226, 6)
        '
        'TemplatesToolStripMenuItem
        '
        Me.TemplatesToolStripMenuItem.Name = "TemplatesToolStripMenuItem"
        Me.TemplatesToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.TemplatesToolStripMenuItem.Text = "Paper"
        '
        'PagesToolStripMenuItem
        '
        Me.PagesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Show1PageToolStripMenuItem, Me.ToolStripMenuItem61, Me.Show2PagesToolStripMenuItem, Me.Show3PagesToolStripMenuItem, Me.Show4PagesToolStripMenuItem, Me.ToolStripMenuItem62, Me.Show5PagesToolStripMenuItem, Me.Show6PagesToolStripMenuItem, Me.ToolStripMenuItem82, Me.PageCopyContentToolStripMenuItem, Me.PagePasteContentToolStripMenuItem})
        Me.PagesToolStripMenuItem.Name = "PagesToolStripMenuItem"
        Me.PagesToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.PagesToolStripMenuItem.Text = "Show Pages"
        '
        'Show1PageToolStripMenuItem
        '
        Me.Show1PageToolStripMenuItem.Checked = True
        Me.Show1PageToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Show1PageToolStripMenuItem.Name = "Show1PageToolStripMenuItem"
        Me.Show1PageToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.Show1PageToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.Show1PageToolStripMenuItem.Text = "Show 1 Page"
        '
        'ToolStripMenuItem61
        '
        Me.ToolStripMenuItem61.Name = "ToolStripMenuItem61"
        Me.ToolStripMenuItem61.Size = New System.Drawing.Size(179, 6)
        '
        'Show2PagesToolStripMenuItem
        '
        Me.Show2PagesToolStripMenuItem.Name = "Show2PagesToolStripMenuItem"
        Me.Show2PagesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.Show2PagesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.Show2PagesToolStripMenuItem.Text = "Show 2 Pages"
        '
        'Show3PagesToolStripMenuItem
        '
        Me.Show3PagesToolStripMenuItem.Name = "Show3PagesToolStripMenuItem"
        Me.Show3PagesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.Show3PagesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.Show3PagesToolStripMenuItem.Text = "Show 3 Pages"
        '
        'Show4PagesToolStripMenuItem
        '
        Me.Show4PagesToolStripMenuItem.Name = "Show4PagesToolStripMenuItem"
        Me.Show4PagesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.Show4PagesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.Show4PagesToolStripMenuItem.Text = "Show 4 Pages"
        '
        'ToolStripMenuItem62
        '
        Me.ToolStripMenuItem62.Name = "ToolStripMenuItem62"
        Me.ToolStripMenuItem62.Size = New System.Drawing.Size(179, 6)
        '
        'Show5PagesToolStripMenuItem
        '
        Me.Show5PagesToolStripMenuItem.Name = "Show5PagesToolStripMenuItem"
        Me.Show5PagesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D5), System.Windows.Forms.Keys)
        Me.Show5PagesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.Show5PagesToolStripMenuItem.Text = "Show 5 Pages"
        '
        'Show6PagesToolStripMenuItem
        '
        Me.Show6PagesToolStripMenuItem.Name = "Show6PagesToolStripMenuItem"
        Me.Show6PagesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D6), System.Windows.Forms.Keys)
        Me.Show6PagesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.Show6PagesToolStripMenuItem.Text = "Show 6 Pages"
        '
        'ToolStripMenuItem82
        '
        Me.ToolStripMenuItem82.Name = "ToolStripMenuItem82"
        Me.ToolStripMenuItem82.Size = New System.Drawing.Size(179, 6)
        '
        'PageCopyContentToolStripMenuItem
        '
        Me.PageCopyContentToolStripMenuItem.Name = "PageCopyContentToolStripMenuItem"
        Me.PageCopyContentToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.PageCopyContentToolStripMenuItem.Text = "Copy Page"
        '
        'PagePasteContentToolStripMenuItem
        '
        Me.PagePasteContentToolStripMenuItem.Name = "PagePasteContentToolStripMenuItem"
        Me.PagePasteContentToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.PagePasteContentToolStripMenuItem.Text = "Paste Page"
        '
        'ToolStripMenuItem80
        '
        Me.ToolStripMenuItem80.Name = "ToolStripMenuItem80"
        Me.ToolStripMenuItem80.Size = New System.Drawing.Size(226, 6)
        '
        'ClearBoardToolStripMenuItem
        '
        Me.ClearBoardToolStripMenuItem.Name = "ClearBoardToolStripMenuItem"
        Me.ClearBoardToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ClearBoardToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ClearBoardToolStripMenuItem.Text = "Clear Board"
        '
        'ResetShapeToolStripMenuItem
        '
        Me.ResetShapeToolStripMenuItem.Name = "ResetShapeToolStripMenuItem"
        Me.ResetShapeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.ResetShapeToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ResetShapeToolStripMenuItem.Text = "Reset Shape"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(226, 6)
        '
        'ExportSelectedToolStripMenuItem
        '
        Me.ExportSelectedToolStripMenuItem.Name = "ExportSelectedToolStripMenuItem"
        Me.ExportSelectedToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ExportSelectedToolStripMenuItem.Text = "Export Selected"
        '
        'ExportAllToolStripMenuItem
        '
        Me.ExportAllToolStripMenuItem.Name = "ExportAllToolStripMenuItem"
        Me.ExportAllToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ExportAllToolStripMenuItem.Text = "Export All"
        '
        'ImportFileToolStripMenuItem
        '
        Me.ImportFileToolStripMenuItem.Name = "ImportFileToolStripMenuItem"
        Me.ImportFileToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ImportFileToolStripMenuItem.Text = "Import File"
        '
        'ToolStripMenuItem57
        '
        Me.ToolStripMenuItem57.Name = "ToolStripMenuItem57"
        Me.ToolStripMenuItem57.Size = New System.Drawing.Size(226, 6)
        '
        'MoreOptionsToolStripMenuItem
        '
        Me.MoreOptionsToolStripMenuItem.Name = "MoreOptionsToolStripMenuItem"
        Me.MoreOptionsToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.MoreOptionsToolStripMenuItem.Text = "More Options"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(226, 6)
        '
        'CalvavexStudioHelpToolStripMenuItem
        '
        Me.CalvavexStudioHelpToolStripMenuItem.Name = "CalvavexStudioHelpToolStripMenuItem"
        Me.CalvavexStudioHelpToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.CalvavexStudioHelpToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.CalvavexStudioHelpToolStripMenuItem.Text = "Calvavex Studio Help"
        '
        'CloseCreativeStudioToolStripMenuItem
        '
        Me.CloseCreativeStudioToolStripMenuItem.Name = "CloseCreativeStudioToolStripMenuItem"
        Me.CloseCreativeStudioToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.CloseCreativeStudioToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.CloseCreativeStudioToolStripMenuItem.Text = "Close Creative Studio"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(180, 6)
        '
        'CopyObjectToolStripMenuItem
        '
        Me.CopyObjectToolStripMenuItem.Name = "CopyObjectToolStripMenuItem"
        Me.CopyObjectToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyObjectToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.CopyObjectToolStripMenuItem.Text = "Copy Shape"
        '
        'CutShapesToolStripMenuItem
        '
        Me.CutShapesToolStripMenuItem.Name = "CutShapesToolStripMenuItem"
        Me.CutShapesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutShapesToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.CutShapesToolStripMenuItem.Text = "Cut..."
        '
        'PasteShapesToolStripMenuItem
        '
        Me.PasteShapesToolStripMenuItem.Name = "PasteShapesToolStripMenuItem"
        Me.PasteShapesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteShapesToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.PasteShapesToolStripMenuItem.Text = "Paste Shapes"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(180, 6)
        '
        'DeleteObjectToolStripMenuItem
        '
        Me.DeleteObjectToolStripMenuItem.Name = "DeleteObjectToolStripMenuItem"
        Me.DeleteObjectToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeleteObjectToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.DeleteObjectToolStripMenuItem.Text = "&Delete Shape(s)"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(180, 6)
        '
        'ColorsToolStripMenuItem
        '
        Me.ColorsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColorSelectionToolStripMenuItem, Me.ColorFromPointToolStripMenuItem1, Me.ToolStripMenuItem25, Me.ColorLevelsPlusToolStripMenuItem, Me.ColorLevelsMinusToolStripMenuItem, Me.ToolStripMenuItem13, Me.CopyHtmlToClipboardToolStripMenuItem, Me.CopyColorToolStripMenuItem, Me.PasteColorToolStripMenuItem, Me.ToolStripMenuItem14, Me.CloneSettingsToolStripMenuItem, Me.ToolStripMenuItem34, Me.DynamicOpacityToolStripMenuItem, Me.CloneColorsToolStripMenuItem, Me.DetectSameColorToolStripMenuItem, Me.ToolStripMenuItem52, Me.SaveCloneDataToToolStripMenuItem, Me.OpenCloneDataFromToolStripMenuItem})
        Me.ColorsToolStripMenuItem.Name = "ColorsToolStripMenuItem"
        Me.ColorsToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ColorsToolStripMenuItem.Text = "Colors"
        '
        'ColorSelectionToolStripMenuItem
        '
        Me.ColorSelectionToolStripMenuItem.Name = "ColorSelectionToolStripMenuItem"
        Me.ColorSelectionToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.ColorSelectionToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.ColorSelectionToolStripMenuItem.Text = "Show Color Selection"
        '
        'ColorFromPointToolStripMenuItem1
        '
        Me.ColorFromPointToolStripMenuItem1.Name = "ColorFromPointToolStripMenuItem1"
        Me.ColorFromPointToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ColorFromPointToolStripMenuItem1.Size = New System.Drawing.Size(234, 22)
        Me.ColorFromPointToolStripMenuItem1.Text = "Select Color from Point"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(231, 6)
        '
        'ColorLevelsPlusToolStripMenuItem
        '
        Me.ColorLevelsPlusToolStripMenuItem.Name = "ColorLevelsPlusToolStripMenuItem"
        Me.ColorLevelsPlusToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.ColorLevelsPlusToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.ColorLevelsPlusToolStripMenuItem.Text = "Color Levels Plus..."
        '
        'ColorLevelsMinusToolStripMenuItem
        '
        Me.ColorLevelsMinusToolStripMenuItem.Name = "ColorLevelsMinusToolStripMenuItem"
        Me.ColorLevelsMinusToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.ColorLevelsMinusToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.ColorLevelsMinusToolStripMenuItem.Text = "Color Levels Minus"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(231, 6)
        '
        'CopyHtmlToClipboardToolStripMenuItem
        '
        Me.CopyHtmlToClipboardToolStripMenuItem.Name = "CopyHtmlToClipboardToolStripMenuItem"
        Me.CopyHtmlToClipboardToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.CopyHtmlToClipboardToolStripMenuItem.Text = "Copy html Color Code"
        '
        'CopyColorToolStripMenuItem
        '
        Me.CopyColorToolStripMenuItem.Name = "CopyColorToolStripMenuItem"
        Me.CopyColorToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyColorToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.CopyColorToolStripMenuItem.Text = "Copy to Clipboard"
        '
        'PasteColorToolStripMenuItem
        '
        Me.PasteColorToolStripMenuItem.Name = "PasteColorToolStripMenuItem"
        Me.PasteColorToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteColorToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.PasteColorToolStripMenuItem.Text = "Paste from Clipboard"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(231, 6)
        '
        'CloneSettingsToolStripMenuItem
        '
        Me.CloneSettingsToolStripMenuItem.Name = "CloneSettingsToolStripMenuItem"
        Me.CloneSettingsToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.CloneSettingsToolStripMenuItem.Text = "Show Clone Setting..."
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.Size = New System.Drawing.Size(231, 6)
        '
        'DynamicOpacityToolStripMenuItem
        '
        Me.DynamicOpacityToolStripMenuItem.Name = "DynamicOpacityToolStripMenuItem"
        Me.DynamicOpacityToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.DynamicOpacityToolStripMenuItem.Text = "Clone Transparency"
        '
        'CloneColorsToolStripMenuItem
        '
        Me.CloneColorsToolStripMenuItem.Name = "CloneColorsToolStripMenuItem"
        Me.CloneColorsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.CloneColorsToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.CloneColorsToolStripMenuItem.Text = "Clone all Colors"
        '
        'DetectSameColorToolStripMenuItem
        '
        Me.DetectSameColorToolStripMenuItem.Name = "DetectSameColorToolStripMenuItem"
        Me.DetectSameColorToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.DetectSameColorToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.DetectSameColorToolStripMenuItem.Text = "Detect Same Color"
        '
        'ToolStripMenuItem52
        '
        Me.ToolStripMenuItem52.Name = "ToolStripMenuItem52"
        Me.ToolStripMenuItem52.Size = New System.Drawing.Size(231, 6)
        '
        'SaveCloneDataToToolStripMenuItem
        '
        Me.SaveCloneDataToToolStripMenuItem.Name = "SaveCloneDataToToolStripMenuItem"
        Me.SaveCloneDataToToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.SaveCloneDataToToolStripMenuItem.Text = "Save Clonedata in Shape"
        '
        'OpenCloneDataFromToolStripMenuItem
        '
        Me.OpenCloneDataFromToolStripMenuItem.Name = "OpenCloneDataFromToolStripMenuItem"
        Me.OpenCloneDataFromToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.OpenCloneDataFromToolStripMenuItem.Text = "Open Shape Clonedata..."
        '
        'StyleToolStripMenuItem
        '
        Me.StyleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RenameShapeToolStripMenuItem, Me.ToolStripMenuItem81, Me.CopyOnlyColorsToolStripMenuItem, Me.CopyOnlyStyleToolStripMenuItem, Me.ToolStripMenuItem17, Me.CopyStyleColorToolStripMenuItem, Me.PasteStyleToolStripMenuItem, Me.ToolStripMenuItem23, Me.SetToSolidShapeToolStripMenuItem, Me.SetToRubberbandToolStripMenuItem, Me.LockShapeToolStripMenuItem, Me.ToolStripMenuItem69, Me.AddSurroundEffectToolStripMenuItem, Me.ToolStripMenuItem64, Me.AddToVariantToolStripMenuItem, Me.EditInVariantToolStripMenuItem, Me.ToolStripMenuItem91, Me.SelectionOfLockedToolStripMenuItem, Me.ShowLocationArrowToolStripMenuItem})
        Me.StyleToolStripMenuItem.Name = "StyleToolStripMenuItem"
        Me.StyleToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.StyleToolStripMenuItem.Text = "Shape and Style"
        '
        'RenameShapeToolStripMenuItem
        '
        Me.RenameShapeToolStripMenuItem.Name = "RenameShapeToolStripMenuItem"
        Me.RenameShapeToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.RenameShapeToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.RenameShapeToolStripMenuItem.Text = "Rename Shape"
        '
        'ToolStripMenuItem81
        '
        Me.ToolStripMenuItem81.Name = "ToolStripMenuItem81"
        Me.ToolStripMenuItem81.Size = New System.Drawing.Size(219, 6)
        '
        'CopyOnlyColorsToolStripMenuItem
        '
        Me.CopyOnlyColorsToolStripMenuItem.Name = "CopyOnlyColorsToolStripMenuItem"
        Me.CopyOnlyColorsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.CopyOnlyColorsToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.CopyOnlyColorsToolStripMenuItem.Text = "Copy Only Colors"
        '
        'CopyOnlyStyleToolStripMenuItem
        '
        Me.CopyOnlyStyleToolStripMenuItem.Name = "CopyOnlyStyleToolStripMenuItem"
        Me.CopyOnlyStyleToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.CopyOnlyStyleToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.CopyOnlyStyleToolStripMenuItem.Text = "Copy Only Style"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(219, 6)
        '
        'CopyStyleColorToolStripMenuItem
        '
        Me.CopyStyleColorToolStripMenuItem.Name = "CopyStyleColorToolStripMenuItem"
        Me.CopyStyleColorToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.CopyStyleColorToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.CopyStyleColorToolStripMenuItem.Text = "Copy Style && Color"
        '
        'PasteStyleToolStripMenuItem
        '
        Me.PasteStyleToolStripMenuItem.Name = "PasteStyleToolStripMenuItem"
        Me.PasteStyleToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.PasteStyleToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.PasteStyleToolStripMenuItem.Text = "Paste Settings"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(219, 6)
        '
        'SetToSolidShapeToolStripMenuItem
        '
        Me.SetToSolidShapeToolStripMenuItem.Name = "SetToSolidShapeToolStripMenuItem"
        Me.SetToSolidShapeToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.SetToSolidShapeToolStripMenuItem.Text = "Set to Solid Shape"
        '
        'SetToRubberbandToolStripMenuItem
        '
        Me.SetToRubberbandToolStripMenuItem.Name = "SetToRubberbandToolStripMenuItem"
        Me.SetToRubberbandToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.SetToRubberbandToolStripMenuItem.Text = "Set to Rubberband"
        '
        'LockShapeToolStripMenuItem
        '
        Me.LockShapeToolStripMenuItem.Name = "LockShapeToolStripMenuItem"
        Me.LockShapeToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.LockShapeToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.LockShapeToolStripMenuItem.Text = "Lock/Unlock Shape(s)"
        '
        'ToolStripMenuItem69
        '
        Me.ToolStripMenuItem69.Name = "ToolStripMenuItem69"
        Me.ToolStripMenuItem69.Size = New System.Drawing.Size(219, 6)
        '
        'AddSurroundEffectToolStripMenuItem
        '
        Me.AddSurroundEffectToolStripMenuItem.Name = "AddSurroundEffectToolStripMenuItem"
        Me.AddSurroundEffectToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.AddSurroundEffectToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.AddSurroundEffectToolStripMenuItem.Text = "Add Surround Below"
        '
        'ToolStripMenuItem64
        '
        Me.ToolStripMenuItem64.Name = "ToolStripMenuItem64"
        Me.ToolStripMenuItem64.Size = New System.Drawing.Size(219, 6)
        '
        'AddToVariantToolStripMenuItem
        '
        Me.AddToVariantToolStripMenuItem.Name = "AddToVariantToolStripMenuItem"
        Me.AddToVariantToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.AddToVariantToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.AddToVariantToolStripMenuItem.Text = "Add to Variant"
        '
        'EditInVariantToolStripMenuItem
        '
        Me.EditInVariantToolStripMenuItem.Name = "EditInVariantToolStripMenuItem"
        Me.EditInVariantToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.EditInVariantToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.EditInVariantToolStripMenuItem.Text = "Edit In Variant"
        '
        'ToolStripMenuItem91
        '
        Me.ToolStripMenuItem91.Name = "ToolStripMenuItem91"
        Me.ToolStripMenuItem91.Size = New System.Drawing.Size(219, 6)
        '
        'SelectionOfLockedToolStripMenuItem
        '
        Me.SelectionOfLockedToolStripMenuItem.Checked = True
        Me.SelectionOfLockedToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SelectionOfLockedToolStripMenuItem.Name = "SelectionOfLockedToolStripMenuItem"
        Me.SelectionOfLockedToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.SelectionOfLockedToolStripMenuItem.Text = "Can Select locked Shapes"
        '
        'ShowLocationArrowToolStripMenuItem
        '
        Me.ShowLocationArrowToolStripMenuItem.Name = "ShowLocationArrowToolStripMenuItem"
        Me.ShowLocationArrowToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ShowLocationArrowToolStripMenuItem.Text = "Show Location Arrow"
        '
        'TextToolStripMenuItem
        '
        Me.TextToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditShapeTextToolStripMenuItem, Me.ToolStripMenuItem56, Me.InsertNewTextToolStripMenuItem, Me.AddLabelColumnsToolStripMenuItem, Me.SelectAllTextLabelsToolStripMenuItem, Me.ToolStripMenuItem76, Me.CenterLabelTextToolStripMenuItem, Me.ToolStripMenuItem72, Me.ChangeFontAndSizeToolStripMenuItem1, Me.DynamicTextResizeToolStripMenuItem, Me.GraphicLabelHelpToolStripMenuItem, Me.ToolStripMenuItem53, Me.InsertCheckboxToolStripMenuItem, Me.ToolStripMenuItem78, Me.AddATextboxToolStripMenuItem, Me.SelectAllTextBoxesToolStripMenuItem, Me.ClearFormTextToolStripMenuItem, Me.ToolStripMenuItem71, Me.TextboxOptionsToolStripMenuItem, Me.ToolStripMenuItem89, Me.CalculateAndInsertToolStripMenuItem, Me.RemoveCalculationToolStripMenuItem, Me.CalculateCodeToolStripMenuItem, Me.ToolStripMenuItem55, Me.ExportToFileToolStripMenuItem})
        Me.TextToolStripMenuItem.Name = "TextToolStripMenuItem"
        Me.TextToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.TextToolStripMenuItem.Text = "Text"
        '
        'EditShapeTextToolStripMenuItem
        '
        Me.EditShapeTextToolStripMenuItem.Name = "EditShapeTextToolStripMenuItem"
        Me.EditShapeTextToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.EditShapeTextToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.EditShapeTextToolStripMenuItem.Text = "Edit Label or Textbox"
        '
        'ToolStripMenuItem56
        '
        Me.ToolStripMenuItem56.Name = "ToolStripMenuItem56"
        Me.ToolStripMenuItem56.Size = New System.Drawing.Size(220, 6)
        '
        'InsertNewTextToolStripMenuItem
        '
        Me.InsertNewTextToolStripMenuItem.Name = "InsertNewTextToolStripMenuItem"
        Me.InsertNewTextToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.InsertNewTextToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.InsertNewTextToolStripMenuItem.Text = "Add New Label Text"
        '
        'AddLabelColumnsToolStripMenuItem
        '
        Me.AddLabelColumnsToolStripMenuItem.Name = "AddLabelColumnsToolStripMenuItem"
        Me.AddLabelColumnsToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.AddLabelColumnsToolStripMenuItem.Text = "Add Label Columns"
        '
        'SelectAllTextLabelsToolStripMenuItem
        '
        Me.SelectAllTextLabelsToolStripMenuItem.Name = "SelectAllTextLabelsToolStripMenuItem"
        Me.SelectAllTextLabelsToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.SelectAllTextLabelsToolStripMenuItem.Text = "Select all Label Text"
        '
        'ToolStripMenuItem76
        '
        Me.ToolStripMenuItem76.Name = "ToolStripMenuItem76"
        Me.ToolStripMenuItem76.Size = New System.Drawing.Size(220, 6)
        '
        'CenterLabelTextToolStripMenuItem
        '
        Me.CenterLabelTextToolStripMenuItem.Name = "CenterLabelTextToolStripMenuItem"
        Me.CenterLabelTextToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.CenterLabelTextToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.CenterLabelTextToolStripMenuItem.Text = "Center Text in Label..."
        '
        'ToolStripMenuItem72
        '
        Me.ToolStripMenuItem72.Name = "ToolStripMenuItem72"
        Me.ToolStripMenuItem72.Size = New System.Drawing.Size(220, 6)
        '
        'ChangeFontAndSizeToolStripMenuItem1
        '
        Me.ChangeFontAndSizeToolStripMenuItem1.Name = "ChangeFontAndSizeToolStripMenuItem1"
        Me.ChangeFontAndSizeToolStripMenuItem1.Size = New System.Drawing.Size(223, 22)
        Me.ChangeFontAndSizeToolStripMenuItem1.Text = "Change font and size"
        '
        'DynamicTextResizeToolStripMenuItem
        '
        Me.DynamicTextResizeToolStripMenuItem.Name = "DynamicTextResizeToolStripMenuItem"
        Me.DynamicTextResizeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.DynamicTextResizeToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.DynamicTextResizeToolStripMenuItem.Text = "Use Auto Dimension"
        '
        'GraphicLabelHelpToolStripMenuItem
        '
        Me.GraphicLabelHelpToolStripMenuItem.Name = "GraphicLabelHelpToolStripMenuItem"
        Me.GraphicLabelHelpToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.GraphicLabelHelpToolStripMenuItem.Text = "Show Dimension Help"
        '
        'ToolStripMenuItem53
        '
        Me.ToolStripMenuItem53.Name = "ToolStripMenuItem53"
        Me.ToolStripMenuItem53.Size = New System.Drawing.Size(220, 6)
        '
        'InsertCheckboxToolStripMenuItem
        '
        Me.InsertCheckboxToolStripMenuItem.Name = "InsertCheckboxToolStripMenuItem"
        Me.InsertCheckboxToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.InsertCheckboxToolStripMenuItem.Text = "Insert Check Box"
        '
        'ToolStripMenuItem78
        '
        Me.ToolStripMenuItem78.Name = "ToolStripMenuItem78"
    End Sub
End Class
