Partial Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.PTAF.Size = New System.Drawing.Size(22, 22)
        Me.PTAF.TabIndex = 2694
        Me.PTAF.TabStop = False
        Me.PTAE.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PTAE.Location = New System.Drawing.Point(72, 24)
        Me.PTAE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTAE.Name = "PTAE"
        Me.PTAE.Size = New System.Drawing.Size(22, 22)
        Me.PTAE.TabIndex = 2693
        Me.PTAE.TabStop = False
        Me.LM4B.AutoEllipsis = True
        Me.LM4B.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM4B.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM4B.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM4B.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM4B.Location = New System.Drawing.Point(0, 68)
        Me.LM4B.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM4B.Name = "LM4B"
        Me.LM4B.Size = New System.Drawing.Size(144, 16)
        Me.LM4B.TabIndex = 2662
        Me.LM4B.Text = "Alignment"
        Me.LM4B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PTAB.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PTAB.Location = New System.Drawing.Point(96, 24)
        Me.PTAB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTAB.Name = "PTAB"
        Me.PTAB.Size = New System.Drawing.Size(22, 22)
        Me.PTAB.TabIndex = 2690
        Me.PTAB.TabStop = False
        Me.PTAD.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PTAD.Location = New System.Drawing.Point(24, 24)
        Me.PTAD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTAD.Name = "PTAD"
        Me.PTAD.Size = New System.Drawing.Size(22, 22)
        Me.PTAD.TabIndex = 2692
        Me.PTAD.TabStop = False
        Me.PTAA.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PTAA.Location = New System.Drawing.Point(0, 24)
        Me.PTAA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTAA.Name = "PTAA"
        Me.PTAA.Size = New System.Drawing.Size(22, 22)
        Me.PTAA.TabIndex = 2689
        Me.PTAA.TabStop = False
        Me.PTAC.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PTAC.Location = New System.Drawing.Point(48, 24)
        Me.PTAC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTAC.Name = "PTAC"
        Me.PTAC.Size = New System.Drawing.Size(22, 22)
        Me.PTAC.TabIndex = 2691
        Me.PTAC.TabStop = False
        Me.PM4F.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM4F.Controls.Add(Me.LM4D)
        Me.PM4F.Controls.Add(Me.PTSA)
        Me.PM4F.Controls.Add(Me.PTSC)
        Me.PM4F.Controls.Add(Me.PTSE)
        Me.PM4F.Controls.Add(Me.PTSB)
        Me.PM4F.Controls.Add(Me.PTSD)
        Me.PM4F.Location = New System.Drawing.Point(486, 0)
        Me.PM4F.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM4F.Name = "PM4F"
        Me.PM4F.Size = New System.Drawing.Size(120, 84)
        Me.PM4F.TabIndex = 2667
        Me.LM4D.AutoEllipsis = True
        Me.LM4D.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM4D.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM4D.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM4D.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM4D.Location = New System.Drawing.Point(0, 68)
        Me.LM4D.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM4D.Name = "LM4D"
        Me.LM4D.Size = New System.Drawing.Size(120, 16)
        Me.LM4D.TabIndex = 2662
        Me.LM4D.Text = "Style"
        Me.LM4D.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PTSA.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PTSA.Location = New System.Drawing.Point(0, 24)
        Me.PTSA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTSA.Name = "PTSA"
        Me.PTSA.Size = New System.Drawing.Size(22, 22)
        Me.PTSA.TabIndex = 2684
        Me.PTSA.TabStop = False
        Me.PTSC.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PTSC.Location = New System.Drawing.Point(48, 24)
        Me.PTSC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTSC.Name = "PTSC"
        Me.PTSC.Size = New System.Drawing.Size(22, 22)
        Me.PTSC.TabIndex = 2686
        Me.PTSC.TabStop = False
        Me.PTSE.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PTSE.Location = New System.Drawing.Point(96, 24)
        Me.PTSE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTSE.Name = "PTSE"
        Me.PTSE.Size = New System.Drawing.Size(22, 22)
        Me.PTSE.TabIndex = 2688
        Me.PTSE.TabStop = False
        Me.PTSB.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PTSB.Location = New System.Drawing.Point(24, 24)
        Me.PTSB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTSB.Name = "PTSB"
        Me.PTSB.Size = New System.Drawing.Size(22, 22)
        Me.PTSB.TabIndex = 2685
        Me.PTSB.TabStop = False
        Me.PTSD.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PTSD.Location = New System.Drawing.Point(72, 24)
        Me.PTSD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTSD.Name = "PTSD"
        Me.PTSD.Size = New System.Drawing.Size(22, 22)
        Me.PTSD.TabIndex = 2687
        Me.PTSD.TabStop = False
        Me.PM4G.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM4G.Controls.Add(Me.PIAD2)
        Me.PM4G.Controls.Add(Me.PALD2)
        Me.PM4G.Controls.Add(Me.PALD1)
        Me.PM4G.Controls.Add(Me.LM4E)
        Me.PM4G.Location = New System.Drawing.Point(624, 0)
        Me.PM4G.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM4G.Name = "PM4G"
        Me.PM4G.Size = New System.Drawing.Size(150, 84)
        Me.PM4G.TabIndex = 2667
        Me.PIAD2.BackColor = System.Drawing.Color.White
        Me.PIAD2.Location = New System.Drawing.Point(66, 12)
        Me.PIAD2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PIAD2.Name = "PIAD2"
        Me.PIAD2.Size = New System.Drawing.Size(18, 18)
        Me.PIAD2.TabIndex = 2743
        Me.PIAD2.TabStop = False
        Me.PALD2.AlignAt = "1"
        Me.PALD2.Location = New System.Drawing.Point(78, 30)
        Me.PALD2.Name = "PALD2"
        Me.PALD2.Size = New System.Drawing.Size(72, 32)
        Me.PALD2.TabIndex = 2745
        Me.PALD2.TabStop = False
        Me.PALD2.Text = "Edit"
        Me.PALD2.Title = "Edit"
        Me.PALD1.AlignAt = "1"
        Me.PALD1.Location = New System.Drawing.Point(0, 30)
        Me.PALD1.Name = "PALD1"
        Me.PALD1.Size = New System.Drawing.Size(72, 32)
        Me.PALD1.TabIndex = 2744
        Me.PALD1.TabStop = False
        Me.PALD1.Text = "Art"
        Me.PALD1.Title = "Art"
        Me.LM4E.AutoEllipsis = True
        Me.LM4E.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM4E.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM4E.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM4E.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM4E.Location = New System.Drawing.Point(0, 68)
        Me.LM4E.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM4E.Name = "LM4E"
        Me.LM4E.Size = New System.Drawing.Size(150, 16)
        Me.LM4E.TabIndex = 2662
        Me.LM4E.Text = "Text"
        Me.LM4E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PM4A.BackColor = System.Drawing.Color.White
        Me.PM4A.Controls.Add(Me.PM4H)
        Me.PM4A.Controls.Add(Me.PM4G)
        Me.PM4A.Controls.Add(Me.PM4F)
        Me.PM4A.Controls.Add(Me.PM4D)
        Me.PM4A.Controls.Add(Me.PM4E)
        Me.PM4A.Controls.Add(Me.PM4C)
        Me.PM4A.Controls.Add(Me.PM4B)
        Me.PM4A.Location = New System.Drawing.Point(222, 84)
        Me.PM4A.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM4A.Name = "PM4A"
        Me.PM4A.Size = New System.Drawing.Size(12, 84)
        Me.PM4A.TabIndex = 2707
        Me.PM4H.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM4H.Controls.Add(Me.PIAD3)
        Me.PM4H.Controls.Add(Me.PRCH)
        Me.PM4H.Controls.Add(Me.PALD4)
        Me.PM4H.Controls.Add(Me.PALD3)
        Me.PM4H.Controls.Add(Me.LM4F)
        Me.PM4H.Location = New System.Drawing.Point(792, 0)
        Me.PM4H.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM4H.Name = "PM4H"
        Me.PM4H.Size = New System.Drawing.Size(174, 84)
        Me.PM4H.TabIndex = 2746
        Me.PIAD3.BackColor = System.Drawing.Color.White
        Me.PIAD3.Location = New System.Drawing.Point(78, 12)
        Me.PIAD3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PIAD3.Name = "PIAD3"
        Me.PIAD3.Size = New System.Drawing.Size(18, 18)
        Me.PIAD3.TabIndex = 2746
        Me.PIAD3.TabStop = False
        Me.PRCH.BackColor = System.Drawing.Color.White
        Me.PRCH.Location = New System.Drawing.Point(18, 6)
        Me.PRCH.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PRCH.Name = "PRCH"
        Me.PRCH.Size = New System.Drawing.Size(16, 16)
        Me.PRCH.TabIndex = 2712
        Me.PRCH.TabStop = False
        Me.PALD4.AlignAt = "1"
        Me.PALD4.Location = New System.Drawing.Point(90, 30)
        Me.PALD4.Name = "PALD4"
        Me.PALD4.Size = New System.Drawing.Size(84, 32)
        Me.PALD4.TabIndex = 2757
        Me.PALD4.TabStop = False
        Me.PALD4.Text = "Textbox"
        Me.PALD4.Title = "Textbox"
        Me.PALD3.AlignAt = "1"
        Me.PALD3.Location = New System.Drawing.Point(0, 30)
        Me.PALD3.Name = "PALD3"
        Me.PALD3.Size = New System.Drawing.Size(84, 32)
        Me.PALD3.TabIndex = 2756
        Me.PALD3.TabStop = False
        Me.PALD3.Text = "Label Text"
        Me.PALD3.Title = "Label Text"
        Me.LM4F.AutoEllipsis = True
        Me.LM4F.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM4F.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM4F.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM4F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM4F.Location = New System.Drawing.Point(0, 68)
        Me.LM4F.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM4F.Name = "LM4F"
        Me.LM4F.Size = New System.Drawing.Size(174, 16)
        Me.LM4F.TabIndex = 2662
        Me.LM4F.Text = "Insert"
        Me.LM4F.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PRINS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PRINS.BackColor = System.Drawing.Color.White
        Me.PRINS.Location = New System.Drawing.Point(1, 622)
        Me.PRINS.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PRINS.Name = "PRINS"
        Me.PRINS.Size = New System.Drawing.Size(16, 16)
        Me.PRINS.TabIndex = 2741
        Me.PRINS.TabStop = False
        Me.CMRT.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMRT.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RotateFromLeftToolStripMenuItem, Me.RotateOnMiddleToolStripMenuItem, Me.RotateFromRightToolStripMenuItem, Me.ToolStripMenuItem84, Me.FillObjectWithTextToolStripMenuItem1, Me.DrawTextOnPathToolStripMenuItem1})
        Me.CMRT.Name = "CMRF"
        Me.CMRT.ShowCheckMargin = True
        Me.CMRT.ShowImageMargin = False
        Me.CMRT.Size = New System.Drawing.Size(178, 120)
        Me.RotateFromLeftToolStripMenuItem.Name = "RotateFromLeftToolStripMenuItem"
        Me.RotateFromLeftToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.RotateFromLeftToolStripMenuItem.Text = "Rotate from left"
        Me.RotateOnMiddleToolStripMenuItem.Checked = True
        Me.RotateOnMiddleToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RotateOnMiddleToolStripMenuItem.Name = "RotateOnMiddleToolStripMenuItem"
        Me.RotateOnMiddleToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.RotateOnMiddleToolStripMenuItem.Text = "Rotate on middle"
        Me.RotateFromRightToolStripMenuItem.Name = "RotateFromRightToolStripMenuItem"
        Me.RotateFromRightToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.RotateFromRightToolStripMenuItem.Text = "Rotate from right"
        Me.ToolStripMenuItem84.Name = "ToolStripMenuItem84"
        Me.ToolStripMenuItem84.Size = New System.Drawing.Size(174, 6)
        Me.FillObjectWithTextToolStripMenuItem1.Name = "FillObjectWithTextToolStripMenuItem1"
        Me.FillObjectWithTextToolStripMenuItem1.Size = New System.Drawing.Size(177, 22)
        Me.FillObjectWithTextToolStripMenuItem1.Text = "Fill Object with Text"
        Me.DrawTextOnPathToolStripMenuItem1.Name = "DrawTextOnPathToolStripMenuItem1"
        Me.DrawTextOnPathToolStripMenuItem1.Size = New System.Drawing.Size(177, 22)
        Me.DrawTextOnPathToolStripMenuItem1.Text = "Draw Text On Path"
        Me.PCM1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PCM1.BackColor = System.Drawing.Color.White
        Me.PCM1.Location = New System.Drawing.Point(4, 369)
        Me.PCM1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCM1.Name = "PCM1"
        Me.PCM1.Size = New System.Drawing.Size(16, 16)
        Me.PCM1.TabIndex = 2742
        Me.PCM1.TabStop = False
        Me.FileToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem1, Me.SaveToolStripMenuItem1, Me.OpenToolStripMenuItem1, Me.PrintToolStripMenuItem})
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(37, 26)
        Me.FileToolStripMenuItem1.Text = "File"
        Me.NewToolStripMenuItem1.Name = "NewToolStripMenuItem1"
        Me.NewToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.NewToolStripMenuItem1.Text = "New"
        Me.SaveToolStripMenuItem1.Name = "SaveToolStripMenuItem1"
        Me.SaveToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.SaveToolStripMenuItem1.Text = "Save"
        Me.OpenToolStripMenuItem1.Name = "OpenToolStripMenuItem1"
        Me.OpenToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.OpenToolStripMenuItem1.Text = "Open"
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 26)
        Me.AboutToolStripMenuItem.Text = "About"
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        Me.CMTX.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMTX.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertCheckboxToolStripMenuItem1})
        Me.CMTX.Name = "CMRF"
        Me.CMTX.Size = New System.Drawing.Size(159, 26)
        Me.InsertCheckboxToolStripMenuItem1.Name = "InsertCheckboxToolStripMenuItem1"
        Me.InsertCheckboxToolStripMenuItem1.Size = New System.Drawing.Size(158, 22)
        Me.InsertCheckboxToolStripMenuItem1.Text = "Insert Checkbox"
        Me.CMDS.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMDS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FillObjectWithTextToolStripMenuItem, Me.DrawTextOnPathToolStripMenuItem, Me.HideObjectNotTextToolStripMenuItem})
        Me.CMDS.Name = "CMRF"
        Me.CMDS.ShowCheckMargin = True
        Me.CMDS.ShowImageMargin = False
        Me.CMDS.Size = New System.Drawing.Size(183, 70)
        Me.FillObjectWithTextToolStripMenuItem.Name = "FillObjectWithTextToolStripMenuItem"
        Me.FillObjectWithTextToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.FillObjectWithTextToolStripMenuItem.Text = "Fill Object with Text"
        Me.DrawTextOnPathToolStripMenuItem.Name = "DrawTextOnPathToolStripMenuItem"
        Me.DrawTextOnPathToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.DrawTextOnPathToolStripMenuItem.Text = "Draw Text On Path"
        Me.HideObjectNotTextToolStripMenuItem.Name = "HideObjectNotTextToolStripMenuItem"
        Me.HideObjectNotTextToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.HideObjectNotTextToolStripMenuItem.Text = "Hide Object not Text"
        Me.CMGD.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMGD.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowGridToolStripMenuItem1})
        Me.CMGD.Name = "CMRF"
        Me.CMGD.ShowCheckMargin = True
        Me.CMGD.ShowImageMargin = False
        Me.CMGD.Size = New System.Drawing.Size(129, 26)
        Me.ShowGridToolStripMenuItem1.Name = "ShowGridToolStripMenuItem1"
        Me.ShowGridToolStripMenuItem1.Size = New System.Drawing.Size(128, 22)
        Me.ShowGridToolStripMenuItem1.Text = "Show Grid"
        Me.PEAB.BackColor = System.Drawing.Color.White
        Me.PEAB.Location = New System.Drawing.Point(6, 6)
        Me.PEAB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PEAB.Name = "PEAB"
        Me.PEAB.Size = New System.Drawing.Size(18, 18)
        Me.PEAB.TabIndex = 2683
        Me.PEAB.TabStop = False
        Me.Label66.AutoEllipsis = True
        Me.Label66.BackColor = System.Drawing.Color.White
        Me.Label66.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(42, 18)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(696, 24)
        Me.Label66.TabIndex = 2690
        Me.Label66.Text = "About CalvaVex Creative Studio"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNAC.Controls.Add(Me.Label36)
        Me.PNAC.Controls.Add(Me.TextBox3)
        Me.PNAC.Controls.Add(Me.PictureBox2)
        Me.PNAC.Controls.Add(Me.TextBox1)
        Me.PNAC.Controls.Add(Me.Label12)
        Me.PNAC.Controls.Add(Me.Label78)
        Me.PNAC.Controls.Add(Me.PictureBox9)
        Me.PNAC.Controls.Add(Me.Label9)
        Me.PNAC.Controls.Add(Me.Label40)
        Me.PNAC.Controls.Add(Me.LACL)
        Me.PNAC.Controls.Add(Me.Label54)
        Me.PNAC.Controls.Add(Me.Label59)
        Me.PNAC.Controls.Add(Me.Label61)
        Me.PNAC.Controls.Add(Me.Label68)
        Me.PNAC.Controls.Add(Me.LHOM)
        Me.PNAC.Controls.Add(Me.Label69)
        Me.PNAC.Controls.Add(Me.Label72)
        Me.PNAC.Controls.Add(Me.LC03)
        Me.PNAC.Controls.Add(Me.LC04)
        Me.PNAC.Controls.Add(Me.Label73)
        Me.PNAC.Controls.Add(Me.LMAI)
        Me.PNAC.Location = New System.Drawing.Point(36, 48)
        Me.PNAC.Name = "PNAC"
        Me.PNAC.Size = New System.Drawing.Size(546, 366)
        Me.PNAC.TabIndex = 2691
        Me.Label36.BackColor = System.Drawing.Color.White
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(84, 324)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(96, 16)
        Me.Label36.TabIndex = 2694
        Me.Label36.Text = "Template Code:"
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.TextBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.TextBox3.Location = New System.Drawing.Point(186, 324)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(96, 13)
        Me.TextBox3.TabIndex = 2693
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Location = New System.Drawing.Point(36, 42)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox2.TabIndex = 2692
        Me.PictureBox2.TabStop = False
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(186, 240)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(342, 13)
        Me.TextBox1.TabIndex = 2691
        Me.TextBox1.Text = "Type your name here..."
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(84, 240)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 16)
        Me.Label12.TabIndex = 2689
        Me.Label12.Text = "Template By:"
        Me.Label78.AutoEllipsis = True
        Me.Label78.BackColor = System.Drawing.Color.White
        Me.Label78.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label78.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label78.Location = New System.Drawing.Point(186, 114)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(342, 16)
        Me.Label78.TabIndex = 2688
        Me.Label78.Text = "English translation by: Jane Doe"
        Me.PictureBox9.BackColor = System.Drawing.Color.White
        Me.PictureBox9.Location = New System.Drawing.Point(474, 12)
        Me.PictureBox9.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox9.TabIndex = 2687
        Me.PictureBox9.TabStop = False
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(84, 78)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 16)
        Me.Label9.TabIndex = 2286
        Me.Label9.Text = "Database Version:"
        Me.Label40.AutoEllipsis = True
        Me.Label40.BackColor = System.Drawing.Color.White
        Me.Label40.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(60, 36)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(414, 24)
        Me.Label40.TabIndex = 2296
        Me.Label40.Text = "CalvaVex Creative Studio v1.0"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LACL.AutoEllipsis = True
        Me.LACL.BackColor = System.Drawing.Color.White
        Me.LACL.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LACL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LACL.Location = New System.Drawing.Point(474, 330)
        Me.LACL.Name = "LACL"
        Me.LACL.Size = New System.Drawing.Size(70, 22)
        Me.LACL.TabIndex = 2686
        Me.LACL.Text = "Close"
        Me.LACL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label54.BackColor = System.Drawing.Color.White
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label54.Location = New System.Drawing.Point(84, 168)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(96, 16)
        Me.Label54.TabIndex = 2284
        Me.Label54.Text = "Homepage:"
        Me.Label59.BackColor = System.Drawing.Color.White
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label59.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label59.Location = New System.Drawing.Point(84, 96)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(96, 16)
        Me.Label59.TabIndex = 2285
        Me.Label59.Text = "Language File:"
        Me.Label61.AutoEllipsis = True
        Me.Label61.BackColor = System.Drawing.Color.White
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label61.Location = New System.Drawing.Point(186, 132)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(342, 16)
        Me.Label61.TabIndex = 2295
        Me.Label68.AutoEllipsis = True
        Me.Label68.BackColor = System.Drawing.Color.White
        Me.Label68.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label68.Location = New System.Drawing.Point(186, 204)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(342, 16)
        Me.Label68.TabIndex = 2287
        Me.Label68.Text = "Jane Doe"
        Me.LHOM.AutoEllipsis = True
        Me.LHOM.BackColor = System.Drawing.Color.White
        Me.LHOM.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LHOM.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LHOM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LHOM.Location = New System.Drawing.Point(186, 168)
        Me.LHOM.Name = "LHOM"
        Me.LHOM.Size = New System.Drawing.Size(342, 16)
        Me.LHOM.TabIndex = 2288
        Me.LHOM.Text = "www.vendor.example"
        Me.Label69.AutoEllipsis = True
        Me.Label69.BackColor = System.Drawing.Color.White
        Me.Label69.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label69.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label69.Location = New System.Drawing.Point(84, 276)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(444, 42)
        Me.Label69.TabIndex = 2291
        Me.Label69.Text = "Copyright © 2008-2011 Sample Vendor Software. All Rights Reserved. CalvaVex Creative Studio, the G" & _
            "rafX Creative Studio logo, and Sample Vendor are Registered Trademark of Sample Vendor."
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label72.BackColor = System.Drawing.Color.White
        Me.Label72.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label72.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label72.Location = New System.Drawing.Point(84, 132)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(96, 16)
        Me.Label72.TabIndex = 2294
        Me.Label72.Text = "File Version:"
        Me.LC03.AutoEllipsis = True
        Me.LC03.BackColor = System.Drawing.Color.White
        Me.LC03.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LC03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LC03.Location = New System.Drawing.Point(186, 96)
        Me.LC03.Name = "LC03"
        Me.LC03.Size = New System.Drawing.Size(342, 16)
        Me.LC03.TabIndex = 2289
        Me.LC03.Text = "English"
        Me.LC04.AutoEllipsis = True
        Me.LC04.BackColor = System.Drawing.Color.White
        Me.LC04.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LC04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LC04.Location = New System.Drawing.Point(186, 78)
        Me.LC04.Name = "LC04"
        Me.LC04.Size = New System.Drawing.Size(342, 16)
        Me.LC04.TabIndex = 2290
        Me.Label73.BackColor = System.Drawing.Color.White
        Me.Label73.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label73.Location = New System.Drawing.Point(84, 186)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(96, 16)
        Me.Label73.TabIndex = 2292
        Me.Label73.Text = "Contact E-mail:"
        Me.LMAI.AutoEllipsis = True
        Me.LMAI.BackColor = System.Drawing.Color.White
        Me.LMAI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LMAI.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LMAI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.LMAI.Location = New System.Drawing.Point(186, 186)
        Me.LMAI.Name = "LMAI"
        Me.LMAI.Size = New System.Drawing.Size(342, 16)
        Me.LMAI.TabIndex = 2293
        Me.LMAI.Text = "info@vendor.example"
        Me.PSAVE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PSAVE.BackColor = System.Drawing.Color.White
        Me.PSAVE.Location = New System.Drawing.Point(1044, 678)
        Me.PSAVE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSAVE.Name = "PSAVE"
        Me.PSAVE.Size = New System.Drawing.Size(16, 16)
        Me.PSAVE.TabIndex = 2671
        Me.PSAVE.TabStop = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1148, 700)
        Me.ContextMenuStrip = Me.CMPD
        Me.Controls.Add(Me.PM1A)
        Me.Controls.Add(Me.PM6A)
        Me.Controls.Add(Me.PM5A)
        Me.Controls.Add(Me.PM2A)
        Me.Controls.Add(Me.PM4A)
        Me.Controls.Add(Me.PM3A)
        Me.Controls.Add(Me.PM7A)
        Me.Controls.Add(Me.PSAVE)
        Me.Controls.Add(Me.PNBD)
        Me.Controls.Add(Me.PBUI)
        Me.Controls.Add(Me.OU10)
        Me.Controls.Add(Me.PRINS)
        Me.Controls.Add(Me.PCM1)
        Me.Controls.Add(Me.PM8A)
        Me.Controls.Add(Me.PNTM)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MinimumSize = New System.Drawing.Size(1000, 700)
        Me.Name = "frmMain"
        Me.Opacity = 0.0R
        Me.Padding = New System.Windows.Forms.Padding(20, 45, 20, 10)
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "CalvaVex Creative Studio v2.0.05"
        CType(Me.PRISC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pPANB.ResumeLayout(False)
        Me.PLDA.ResumeLayout(False)
        Me.PNSN.ResumeLayout(False)
        CType(Me.PPSN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNZO.ResumeLayout(False)
        CType(Me.PZOOM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMPD.ResumeLayout(False)
        CType(Me.PPZO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMZO.ResumeLayout(False)
        Me.PNCL.ResumeLayout(False)
        CType(Me.PTC08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTC07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTC06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTC05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTC04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTC03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTC02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTC01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PPCL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNIM.ResumeLayout(False)
        CType(Me.PTI10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTI09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTI08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTI07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTI06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTI05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTI04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTI03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTI02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTI01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PPIM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pHOLD.ResumeLayout(False)
        CType(Me.pDRAW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNSD.ResumeLayout(False)
        CType(Me.PPSD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNSS.ResumeLayout(False)
        CType(Me.PPSS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PRUX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMRU.ResumeLayout(False)
        CType(Me.PRUA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PRUB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PVA5.ResumeLayout(False)
        Me.PVA5.PerformLayout()
        CType(Me.pS06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pS05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pS04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pS03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pS02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pS01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pShadow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LBPGB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LBPGA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMPL.ResumeLayout(False)
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNBD.ResumeLayout(False)
        Me.PNBD.PerformLayout()
        Me.CMTM.ResumeLayout(False)
        CType(Me.PTIP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTCP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTLI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIMG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LBPGF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LBPGE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LBPGD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LBPGC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PRIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTCA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PRCL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTLH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTLG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PGCO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PREF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PVA8.ResumeLayout(False)
        Me.PVA8.PerformLayout()
        CType(Me.pGlow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PVA6.ResumeLayout(False)
        Me.PVA6.PerformLayout()
        CType(Me.PISMO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pSmooth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PVA4.ResumeLayout(False)
        Me.PVA4.PerformLayout()
        CType(Me.PCOG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pEdge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PVA2.ResumeLayout(False)
        CType(Me.PCOH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pBlend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOJ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PVA1.ResumeLayout(False)
        Me.PVA1.PerformLayout()
        CType(Me.pGradient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PVA7.ResumeLayout(False)
        Me.PVA7.PerformLayout()
        CType(Me.PIREF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCON, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PVA3.ResumeLayout(False)
        CType(Me.pHatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIHAS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTLF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTLC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTLE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTLD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTLA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PEGR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMHA.ResumeLayout(False)
        Me.PM6A.ResumeLayout(False)
        Me.PM6H.ResumeLayout(False)
        CType(Me.PIAM2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALG3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCWRT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM6E.ResumeLayout(False)
        CType(Me.PHDE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALG2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM6G.ResumeLayout(False)
        CType(Me.PBCP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM6F.ResumeLayout(False)
        Me.PM6C.ResumeLayout(False)
        Me.PM6C.PerformLayout()
        CType(Me.PIAM1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PNGD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PHSG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PM6B, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM3A.ResumeLayout(False)
        Me.PM3H.ResumeLayout(False)
        CType(Me.PIAC5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALC5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM3G.ResumeLayout(False)
        CType(Me.PIAC4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALC4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM3C.ResumeLayout(False)
        CType(Me.PNDS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM3D.ResumeLayout(False)
        CType(Me.PIAC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALC2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PM3B, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM3F.ResumeLayout(False)
        CType(Me.PIAC2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALC3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM3E.ResumeLayout(False)
        Me.PM3E.PerformLayout()
        CType(Me.PIAC3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM2A.ResumeLayout(False)
        Me.PM2F.ResumeLayout(False)
        Me.PM2F.PerformLayout()
        CType(Me.PIAG1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PRTA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM2C.ResumeLayout(False)
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM2E.ResumeLayout(False)
        Me.PM2E.PerformLayout()
        CType(Me.PCSQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POTD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POTC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PM2B, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM2G.ResumeLayout(False)
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM2D.ResumeLayout(False)
        Me.PM2D.PerformLayout()
        CType(Me.POVY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POTY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POTX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POVX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OU10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM1A.ResumeLayout(False)
        Me.PM1G.ResumeLayout(False)
        CType(Me.PIAA5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALB13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALB12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALB11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM1F.ResumeLayout(False)
        CType(Me.PIAA4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALB10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALB9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALB8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM1E.ResumeLayout(False)
        CType(Me.PIAA3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALB7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALB6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALB5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM1C.ResumeLayout(False)
        CType(Me.PIAA1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALB2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIDRM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PM1B, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM1D.ResumeLayout(False)
        CType(Me.PIAA2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALB4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALB3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBUI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM7A.ResumeLayout(False)
        CType(Me.PALF12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALF11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALF10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALF9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALF8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALF7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALF6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALF5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALF4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALF3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALF1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PM7B, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM8A.ResumeLayout(False)
        CType(Me.PM8B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PM5B, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM5D.ResumeLayout(False)
        Me.PM5D.PerformLayout()
        CType(Me.PCCL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM5E.ResumeLayout(False)
        CType(Me.PCOE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM5C.ResumeLayout(False)
        CType(Me.PIAE1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALE1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM5F.ResumeLayout(False)
        CType(Me.pPenSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM5G.ResumeLayout(False)
        CType(Me.pPalette, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM5H.ResumeLayout(False)
        CType(Me.PDRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PDRD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PDRA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PDRC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PDRB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM5A.ResumeLayout(False)
        Me.PNTM.ResumeLayout(False)
        CType(Me.PETM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMSO.ResumeLayout(False)
        Me.CMRL.ResumeLayout(False)
        CType(Me.PM4B, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM4C.ResumeLayout(False)
        Me.PM4C.PerformLayout()
        CType(Me.PIAD1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM4E.ResumeLayout(False)
        Me.PM4E.PerformLayout()
        CType(Me.PIAD4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PRTB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM4D.ResumeLayout(False)
        CType(Me.PTAF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTAE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTAB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTAD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTAA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTAC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM4F.ResumeLayout(False)
        CType(Me.PTSA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTSC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTSE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTSB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTSD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM4G.ResumeLayout(False)
        CType(Me.PIAD2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALD2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALD1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PM4A.ResumeLayout(False)
        Me.PM4H.ResumeLayout(False)
        CType(Me.PIAD3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PRCH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALD4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PALD3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PRINS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMRT.ResumeLayout(False)
        CType(Me.PCM1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMTX.ResumeLayout(False)
        Me.CMDS.ResumeLayout(False)
        Me.CMGD.ResumeLayout(False)
        CType(Me.PEAB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PNAC.ResumeLayout(False)
        Me.PNAC.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSAVE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
