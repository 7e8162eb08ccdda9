Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports Microsoft.VisualBasic.ControlChars
Imports MetroFramework
Imports System.Math
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.OU10.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.OU10.Name = "OU10"
        Me.OU10.Size = New System.Drawing.Size(1108, 36)
        Me.OU10.TabIndex = 2701
        Me.OU10.TabStop = False
        '
        'PM1A
        '
        Me.PM1A.BackColor = System.Drawing.Color.White
        Me.PM1A.Controls.Add(Me.PM1G)
        Me.PM1A.Controls.Add(Me.PM1F)
        Me.PM1A.Controls.Add(Me.PM1E)
        Me.PM1A.Controls.Add(Me.PM1C)
        Me.PM1A.Controls.Add(Me.PM1B)
        Me.PM1A.Controls.Add(Me.PM1D)
        Me.PM1A.Location = New System.Drawing.Point(18, 84)
        Me.PM1A.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM1A.Name = "PM1A"
        Me.PM1A.Size = New System.Drawing.Size(12, 84)
        Me.PM1A.TabIndex = 2704
        '
        'PM1G
        '
        Me.PM1G.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM1G.Controls.Add(Me.PIAA5)
        Me.PM1G.Controls.Add(Me.PALB13)
        Me.PM1G.Controls.Add(Me.LM1E)
        Me.PM1G.Controls.Add(Me.PALB12)
        Me.PM1G.Controls.Add(Me.PALB11)
        Me.PM1G.Location = New System.Drawing.Point(840, 0)
        Me.PM1G.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM1G.Name = "PM1G"
        Me.PM1G.Size = New System.Drawing.Size(228, 84)
        Me.PM1G.TabIndex = 2721
        '
        'PIAA5
        '
        Me.PIAA5.BackColor = System.Drawing.Color.White
        Me.PIAA5.Location = New System.Drawing.Point(102, 12)
        Me.PIAA5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PIAA5.Name = "PIAA5"
        Me.PIAA5.Size = New System.Drawing.Size(18, 18)
        Me.PIAA5.TabIndex = 2744
        Me.PIAA5.TabStop = False
        '
        'PALB13
        '
        Me.PALB13.AlignAt = "1"
        Me.PALB13.Location = New System.Drawing.Point(156, 30)
        Me.PALB13.Name = "PALB13"
        Me.PALB13.Size = New System.Drawing.Size(72, 32)
        Me.PALB13.TabIndex = 2753
        Me.PALB13.TabStop = False
        Me.PALB13.Text = "Import"
        Me.PALB13.Title = "Import"
        '
        'LM1E
        '
        Me.LM1E.AutoEllipsis = True
        Me.LM1E.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM1E.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM1E.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM1E.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM1E.Location = New System.Drawing.Point(0, 68)
        Me.LM1E.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM1E.Name = "LM1E"
        Me.LM1E.Size = New System.Drawing.Size(228, 16)
        Me.LM1E.TabIndex = 2662
        Me.LM1E.Text = "Export"
        Me.LM1E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PALB12
        '
        Me.PALB12.AlignAt = "1"
        Me.PALB12.Location = New System.Drawing.Point(78, 30)
        Me.PALB12.Name = "PALB12"
        Me.PALB12.Size = New System.Drawing.Size(72, 32)
        Me.PALB12.TabIndex = 2752
        Me.PALB12.TabStop = False
        Me.PALB12.Text = "All Shapes"
        Me.PALB12.Title = "All Shapes"
        '
        'PALB11
        '
        Me.PALB11.AlignAt = "1"
        Me.PALB11.Location = New System.Drawing.Point(0, 30)
        Me.PALB11.Name = "PALB11"
        Me.PALB11.Size = New System.Drawing.Size(72, 32)
        Me.PALB11.TabIndex = 2751
        Me.PALB11.TabStop = False
        Me.PALB11.Text = "Selected"
        Me.PALB11.Title = "Selected"
        '
        'PM1F
        '
        Me.PM1F.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM1F.Controls.Add(Me.PIAA4)
        Me.PM1F.Controls.Add(Me.PALB10)
        Me.PM1F.Controls.Add(Me.LM1D)
        Me.PM1F.Controls.Add(Me.PALB9)
        Me.PM1F.Controls.Add(Me.PALB8)
        Me.PM1F.Location = New System.Drawing.Point(594, 0)
        Me.PM1F.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM1F.Name = "PM1F"
        Me.PM1F.Size = New System.Drawing.Size(228, 84)
        Me.PM1F.TabIndex = 2666
        '
        'PIAA4
        '
        Me.PIAA4.BackColor = System.Drawing.Color.White
        Me.PIAA4.Location = New System.Drawing.Point(102, 12)
        Me.PIAA4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PIAA4.Name = "PIAA4"
        Me.PIAA4.Size = New System.Drawing.Size(18, 18)
        Me.PIAA4.TabIndex = 2744
        Me.PIAA4.TabStop = False
        '
        'PALB10
        '
        Me.PALB10.AlignAt = "1"
        Me.PALB10.Location = New System.Drawing.Point(156, 30)
        Me.PALB10.Name = "PALB10"
        Me.PALB10.Size = New System.Drawing.Size(72, 32)
        Me.PALB10.TabIndex = 2753
        Me.PALB10.TabStop = False
        Me.PALB10.Text = "Reset"
        Me.PALB10.Title = "Reset"
        '
        'LM1D
        '
        Me.LM1D.AutoEllipsis = True
        Me.LM1D.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM1D.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM1D.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM1D.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM1D.Location = New System.Drawing.Point(0, 68)
        Me.LM1D.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM1D.Name = "LM1D"
        Me.LM1D.Size = New System.Drawing.Size(228, 16)
        Me.LM1D.TabIndex = 2662
        Me.LM1D.Text = "Options"
        Me.LM1D.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PALB9
        '
        Me.PALB9.AlignAt = "1"
        Me.PALB9.Location = New System.Drawing.Point(78, 30)
        Me.PALB9.Name = "PALB9"
        Me.PALB9.Size = New System.Drawing.Size(72, 32)
        Me.PALB9.TabIndex = 2752
        Me.PALB9.TabStop = False
        Me.PALB9.Text = "Clear"
        Me.PALB9.Title = "Clear"
        '
        'PALB8
        '
        Me.PALB8.AlignAt = "1"
        Me.PALB8.Location = New System.Drawing.Point(0, 30)
        Me.PALB8.Name = "PALB8"
        Me.PALB8.Size = New System.Drawing.Size(72, 32)
        Me.PALB8.TabIndex = 2751
        Me.PALB8.TabStop = False
        Me.PALB8.Text = "Templates"
        Me.PALB8.Title = "Templates"
        '
        'PM1E
        '
        Me.PM1E.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM1E.Controls.Add(Me.PIAA3)
        Me.PM1E.Controls.Add(Me.Label18)
        Me.PM1E.Controls.Add(Me.PALB7)
        Me.PM1E.Controls.Add(Me.PALB6)
        Me.PM1E.Controls.Add(Me.PALB5)
        Me.PM1E.Controls.Add(Me.LM1C)
        Me.PM1E.Location = New System.Drawing.Point(348, 0)
        Me.PM1E.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM1E.Name = "PM1E"
        Me.PM1E.Size = New System.Drawing.Size(228, 84)
        Me.PM1E.TabIndex = 2665
        '
        'PIAA3
        '
        Me.PIAA3.BackColor = System.Drawing.Color.White
        Me.PIAA3.Location = New System.Drawing.Point(102, 12)
        Me.PIAA3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PIAA3.Name = "PIAA3"
        Me.PIAA3.Size = New System.Drawing.Size(18, 18)
        Me.PIAA3.TabIndex = 2744
        Me.PIAA3.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoEllipsis = True
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(8, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(2, 54)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 18)
        Me.Label18.TabIndex = 2668
        Me.Label18.Text = "(p/1)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label18.Visible = False
        '
        'PALB7
        '
        Me.PALB7.AlignAt = "1"
        Me.PALB7.Location = New System.Drawing.Point(156, 30)
        Me.PALB7.Name = "PALB7"
        Me.PALB7.Size = New System.Drawing.Size(72, 32)
        Me.PALB7.TabIndex = 2750
        Me.PALB7.TabStop = False
        Me.PALB7.Text = "Settings"
        Me.PALB7.Title = "Settings"
        '
        'PALB6
        '
        Me.PALB6.AlignAt = "1"
        Me.PALB6.Location = New System.Drawing.Point(78, 30)
        Me.PALB6.Name = "PALB6"
        Me.PALB6.Size = New System.Drawing.Size(72, 32)
        Me.PALB6.TabIndex = 2749
        Me.PALB6.TabStop = False
        Me.PALB6.Text = "Preview"
        Me.PALB6.Title = "Preview"
        '
        'PALB5
        '
        Me.PALB5.AlignAt = "1"
        Me.PALB5.Location = New System.Drawing.Point(0, 30)
        Me.PALB5.Name = "PALB5"
        Me.PALB5.Size = New System.Drawing.Size(72, 32)
        Me.PALB5.TabIndex = 2748
        Me.PALB5.TabStop = False
        Me.PALB5.Text = "Print"
        Me.PALB5.Title = "Print"
        '
        'LM1C
        '
        Me.LM1C.AutoEllipsis = True
        Me.LM1C.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM1C.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM1C.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM1C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM1C.Location = New System.Drawing.Point(0, 68)
        Me.LM1C.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM1C.Name = "LM1C"
        Me.LM1C.Size = New System.Drawing.Size(228, 16)
        Me.LM1C.TabIndex = 2662
        Me.LM1C.Text = "Printer"
        Me.LM1C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PM1C
        '
        Me.PM1C.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM1C.Controls.Add(Me.PIAA1)
        Me.PM1C.Controls.Add(Me.PALB2)
        Me.PM1C.Controls.Add(Me.PALB1)
        Me.PM1C.Controls.Add(Me.LM1A)
        Me.PM1C.Controls.Add(Me.PIDRM)
        Me.PM1C.Location = New System.Drawing.Point(12, 0)
        Me.PM1C.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM1C.Name = "PM1C"
        Me.PM1C.Size = New System.Drawing.Size(150, 84)
        Me.PM1C.TabIndex = 2681
        '
        'PIAA1
        '
        Me.PIAA1.BackColor = System.Drawing.Color.White
        Me.PIAA1.Location = New System.Drawing.Point(66, 12)
        Me.PIAA1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PIAA1.Name = "PIAA1"
        Me.PIAA1.Size = New System.Drawing.Size(18, 18)
        Me.PIAA1.TabIndex = 2743
        Me.PIAA1.TabStop = False
        '
        'PALB2
        '
        Me.PALB2.AlignAt = "1"
        Me.PALB2.Location = New System.Drawing.Point(78, 30)
        Me.PALB2.Name = "PALB2"
        Me.PALB2.Size = New System.Drawing.Size(72, 32)
        Me.PALB2.TabIndex = 2745
        Me.PALB2.TabStop = False
        Me.PALB2.Text = "Open"
        Me.PALB2.Title = "Open"
        '
        'PALB1
        '
        Me.PALB1.AlignAt = "1"
        Me.PALB1.Location = New System.Drawing.Point(0, 30)
        Me.PALB1.Name = "PALB1"
        Me.PALB1.Size = New System.Drawing.Size(72, 32)
        Me.PALB1.TabIndex = 2743
        Me.PALB1.TabStop = False
        Me.PALB1.Text = "New"
        Me.PALB1.Title = "New"
        '
        'LM1A
        '
        Me.LM1A.AutoEllipsis = True
        Me.LM1A.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM1A.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM1A.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM1A.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM1A.Location = New System.Drawing.Point(0, 68)
        Me.LM1A.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM1A.Name = "LM1A"
        Me.LM1A.Size = New System.Drawing.Size(150, 16)
        Me.LM1A.TabIndex = 2662
        Me.LM1A.Text = "Project"
        Me.LM1A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PIDRM
        '
        Me.PIDRM.BackColor = System.Drawing.Color.White
        Me.PIDRM.Location = New System.Drawing.Point(126, 6)
        Me.PIDRM.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PIDRM.Name = "PIDRM"
        Me.PIDRM.Size = New System.Drawing.Size(16, 16)
        Me.PIDRM.TabIndex = 2666
        Me.PIDRM.TabStop = False
        '
        'PM1B
        '
        Me.PM1B.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM1B.Location = New System.Drawing.Point(0, 0)
        Me.PM1B.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM1B.Name = "PM1B"
        Me.PM1B.Size = New System.Drawing.Size(16, 16)
        Me.PM1B.TabIndex = 2680
        Me.PM1B.TabStop = False
        '
        'PM1D
        '
        Me.PM1D.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM1D.Controls.Add(Me.PIAA2)
        Me.PM1D.Controls.Add(Me.PALB4)
        Me.PM1D.Controls.Add(Me.PALB3)
        Me.PM1D.Controls.Add(Me.LM1B)
        Me.PM1D.Location = New System.Drawing.Point(180, 0)
        Me.PM1D.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM1D.Name = "PM1D"
        Me.PM1D.Size = New System.Drawing.Size(150, 84)
        Me.PM1D.TabIndex = 2663
        '
        'PIAA2
        '
        Me.PIAA2.BackColor = System.Drawing.Color.White
        Me.PIAA2.Location = New System.Drawing.Point(66, 12)
        Me.PIAA2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PIAA2.Name = "PIAA2"
        Me.PIAA2.Size = New System.Drawing.Size(18, 18)
        Me.PIAA2.TabIndex = 2746
        Me.PIAA2.TabStop = False
        '
        'PALB4
        '
        Me.PALB4.AlignAt = "1"
        Me.PALB4.Location = New System.Drawing.Point(78, 30)
        Me.PALB4.Name = "PALB4"
        Me.PALB4.Size = New System.Drawing.Size(72, 32)
        Me.PALB4.TabIndex = 2747
        Me.PALB4.TabStop = False
        Me.PALB4.Text = "Save as"
        Me.PALB4.Title = "Save as"
        '
        'PALB3
        '
        Me.PALB3.AlignAt = "1"
        Me.PALB3.Location = New System.Drawing.Point(0, 30)
        Me.PALB3.Name = "PALB3"
        Me.PALB3.Size = New System.Drawing.Size(72, 32)
        Me.PALB3.TabIndex = 2746
        Me.PALB3.TabStop = False
        Me.PALB3.Text = "Save"
        Me.PALB3.Title = "Save"
        '
        'LM1B
        '
        Me.LM1B.AutoEllipsis = True
        Me.LM1B.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM1B.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM1B.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM1B.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM1B.Location = New System.Drawing.Point(0, 68)
        Me.LM1B.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM1B.Name = "LM1B"
        Me.LM1B.Size = New System.Drawing.Size(150, 16)
        Me.LM1B.TabIndex = 2662
        Me.LM1B.Text = "Save"
        Me.LM1B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PBUI
        '
        Me.PBUI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBUI.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(81, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PBUI.ContextMenuStrip = Me.CMRF
        Me.PBUI.Location = New System.Drawing.Point(0, 672)
        Me.PBUI.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PBUI.Name = "PBUI"
        Me.PBUI.Size = New System.Drawing.Size(1148, 28)
        Me.PBUI.TabIndex = 2710
        Me.PBUI.TabStop = False
        '
        'CMRF
        '
        Me.CMRF.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMRF.Name = "CMRF"
        Me.CMRF.ShowCheckMargin = True
        Me.CMRF.ShowImageMargin = False
        Me.CMRF.Size = New System.Drawing.Size(61, 4)
        '
        'PM7A
        '
        Me.PM7A.BackColor = System.Drawing.Color.White
        Me.PM7A.Controls.Add(Me.PALF12)
        Me.PM7A.Controls.Add(Me.PALF11)
        Me.PM7A.Controls.Add(Me.PALF10)
        Me.PM7A.Controls.Add(Me.PALF9)
        Me.PM7A.Controls.Add(Me.PALF8)
        Me.PM7A.Controls.Add(Me.PALF7)
        Me.PM7A.Controls.Add(Me.PALF6)
        Me.PM7A.Controls.Add(Me.PALF5)
        Me.PM7A.Controls.Add(Me.PALF4)
        Me.PM7A.Controls.Add(Me.PALF3)
        Me.PM7A.Controls.Add(Me.PALF1)
        Me.PM7A.Controls.Add(Me.PM7B)
        Me.PM7A.Location = New System.Drawing.Point(306, 84)
        Me.PM7A.Name = "PM7A"
        Me.PM7A.Size = New System.Drawing.Size(750, 84)
        Me.PM7A.TabIndex = 2711
        '
        'PALF12
        '
        Me.PALF12.AlignAt = "1"
        Me.PALF12.Location = New System.Drawing.Point(540, 30)
        Me.PALF12.Name = "PALF12"
        Me.PALF12.Size = New System.Drawing.Size(78, 30)
        Me.PALF12.TabIndex = 2755
        Me.PALF12.TabStop = False
        Me.PALF12.Text = "Meet us at facebook"
        Me.PALF12.Title = "Meet us at facebook"
        '
        'PALF11
        '
        Me.PALF11.AlignAt = "1"
        Me.PALF11.Location = New System.Drawing.Point(456, 30)
        Me.PALF11.Name = "PALF11"
        Me.PALF11.Size = New System.Drawing.Size(78, 30)
        Me.PALF11.TabIndex = 2754
        Me.PALF11.TabStop = False
        Me.PALF11.Text = "Change Logo Context"
        Me.PALF11.Title = "Change Logo Context"
        '
        'PALF10
        '
        Me.PALF10.AlignAt = "1"
        Me.PALF10.Location = New System.Drawing.Point(624, 30)
        Me.PALF10.Name = "PALF10"
        Me.PALF10.Size = New System.Drawing.Size(78, 30)
        Me.PALF10.TabIndex = 2753
        Me.PALF10.TabStop = False
        Me.PALF10.Text = "Calvavex Studio Help"
        Me.PALF10.Title = "Calvavex Studio Help"
        '
        'PALF9
        '
        Me.PALF9.AlignAt = "1"
        Me.PALF9.Location = New System.Drawing.Point(828, 30)
        Me.PALF9.Name = "PALF9"
        Me.PALF9.Size = New System.Drawing.Size(78, 30)
        Me.PALF9.TabIndex = 2752
        Me.PALF9.TabStop = False
        Me.PALF9.Text = "Facebook Profile"
        Me.PALF9.Title = "Facebook Profile"
        Me.PALF9.Visible = False
        '
        'PALF8
        '
        Me.PALF8.AlignAt = "1"
        Me.PALF8.Location = New System.Drawing.Point(204, 30)
        Me.PALF8.Name = "PALF8"
        Me.PALF8.Size = New System.Drawing.Size(78, 30)
        Me.PALF8.TabIndex = 2751
        Me.PALF8.TabStop = False
        Me.PALF8.Text = "Shortcut Overview"
        Me.PALF8.Title = "Shortcut Overview"
        '
        'PALF7
        '
        Me.PALF7.AlignAt = "1"
        Me.PALF7.Location = New System.Drawing.Point(288, 30)
        Me.PALF7.Name = "PALF7"
        Me.PALF7.Size = New System.Drawing.Size(78, 30)
        Me.PALF7.TabIndex = 2750
        Me.PALF7.TabStop = False
        Me.PALF7.Text = "Languages Select"
        Me.PALF7.Title = "Languages Select"
        '
        'PALF6
        '
        Me.PALF6.AlignAt = "1"
        Me.PALF6.Location = New System.Drawing.Point(372, 30)
        Me.PALF6.Name = "PALF6"
        Me.PALF6.Size = New System.Drawing.Size(78, 30)
        Me.PALF6.TabIndex = 2749
        Me.PALF6.TabStop = False
        Me.PALF6.Text = "About CalvaVex Studio"
        Me.PALF6.Title = "About CalvaVex Studio"
        '
        'PALF5
        '
        Me.PALF5.AlignAt = "1"
        Me.PALF5.Location = New System.Drawing.Point(1002, 30)
        Me.PALF5.Name = "PALF5"
        Me.PALF5.Size = New System.Drawing.Size(78, 30)
        Me.PALF5.TabIndex = 2748
        Me.PALF5.TabStop = False
        Me.PALF5.Text = "Activate License Key"
        Me.PALF5.Title = "Activate License Key"
        Me.PALF5.Visible = False
        '
        'PALF4
        '
        Me.PALF4.AlignAt = "1"
        Me.PALF4.Location = New System.Drawing.Point(918, 30)
        Me.PALF4.Name = "PALF4"
        Me.PALF4.Size = New System.Drawing.Size(78, 30)
        Me.PALF4.TabIndex = 2747
        Me.PALF4.TabStop = False
        Me.PALF4.Text = "Purchase License Key"
        Me.PALF4.Title = "Purchase License Key"
        Me.PALF4.Visible = False
        '
        'PALF3
        '
        Me.PALF3.AlignAt = "1"
        Me.PALF3.Location = New System.Drawing.Point(120, 30)
        Me.PALF3.Name = "PALF3"
        Me.PALF3.Size = New System.Drawing.Size(78, 30)
        Me.PALF3.TabIndex = 2746
        Me.PALF3.TabStop = False
        Me.PALF3.Text = "Check for Updates"
        Me.PALF3.Title = "Check for Updates"
        '
        'PALF1
        '
        Me.PALF1.AlignAt = "1"
        Me.PALF1.Location = New System.Drawing.Point(36, 30)
        Me.PALF1.Name = "PALF1"
        Me.PALF1.Size = New System.Drawing.Size(78, 30)
        Me.PALF1.TabIndex = 2744
        Me.PALF1.TabStop = False
        Me.PALF1.Text = "Visit Homepage"
        Me.PALF1.Title = "Visit Homepage"
        '
        'PM7B
        '
        Me.PM7B.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM7B.Location = New System.Drawing.Point(0, 0)
        Me.PM7B.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM7B.Name = "PM7B"
        Me.PM7B.Size = New System.Drawing.Size(16, 16)
        Me.PM7B.TabIndex = 2681
        Me.PM7B.TabStop = False
        '
        'PM8A
        '
        Me.PM8A.BackColor = System.Drawing.Color.White
        Me.PM8A.Controls.Add(Me.PM8B)
        Me.PM8A.Location = New System.Drawing.Point(1122, 84)
        Me.PM8A.Name = "PM8A"
        Me.PM8A.Size = New System.Drawing.Size(12, 84)
        Me.PM8A.TabIndex = 2712
        '
        'PM8B
        '
        Me.PM8B.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM8B.Location = New System.Drawing.Point(0, 0)
        Me.PM8B.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM8B.Name = "PM8B"
        Me.PM8B.Size = New System.Drawing.Size(16, 16)
        Me.PM8B.TabIndex = 2681
        Me.PM8B.TabStop = False
        '
        'BlockTip
        '
        Me.BlockTip.AutoPopDelay = 8000
        Me.BlockTip.InitialDelay = 500
        Me.BlockTip.OwnerDraw = True
        Me.BlockTip.ReshowDelay = 500
        '
        'PM5B
        '
        Me.PM5B.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM5B.Location = New System.Drawing.Point(0, 0)
        Me.PM5B.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM5B.Name = "PM5B"
        Me.PM5B.Size = New System.Drawing.Size(16, 16)
        Me.PM5B.TabIndex = 2680
        Me.PM5B.TabStop = False
        '
        'PM5D
        '
        Me.PM5D.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM5D.Controls.Add(Me.PCCL)
        Me.PM5D.Controls.Add(Me.Label65)
        Me.PM5D.Controls.Add(Me.UCOA)
        Me.PM5D.Controls.Add(Me.UCOB)
        Me.PM5D.Controls.Add(Me.UCOG)
        Me.PM5D.Controls.Add(Me.UCOR)
        Me.PM5D.Controls.Add(Me.LCOG)
        Me.PM5D.Controls.Add(Me.LCOB)
        Me.PM5D.Controls.Add(Me.LCOA)
        Me.PM5D.Controls.Add(Me.LCOR)
        Me.PM5D.Controls.Add(Me.Label27)
        Me.PM5D.Controls.Add(Me.Label31)
        Me.PM5D.Controls.Add(Me.Label37)
        Me.PM5D.Location = New System.Drawing.Point(162, 0)
        Me.PM5D.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM5D.Name = "PM5D"
        Me.PM5D.Size = New System.Drawing.Size(174, 84)
        Me.PM5D.TabIndex = 2681
        '
        'PCCL
        '
        Me.PCCL.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PCCL.Location = New System.Drawing.Point(42, 78)
        Me.PCCL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCCL.Name = "PCCL"
        Me.PCCL.Size = New System.Drawing.Size(13, 13)
        Me.PCCL.TabIndex = 2738
        Me.PCCL.TabStop = False
        '
        'Label65
        '
        Me.Label65.AutoEllipsis = True
        Me.Label65.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label65.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label65.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label65.Location = New System.Drawing.Point(6, 24)
        Me.Label65.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(24, 16)
        Me.Label65.TabIndex = 2713
        Me.Label65.Text = "G"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UCOA
        '
        Me.UCOA.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.UCOA.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UCOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.UCOA.Location = New System.Drawing.Point(30, 60)
        Me.UCOA.Name = "UCOA"
        Me.UCOA.ScrollSet = 0!
        Me.UCOA.Size = New System.Drawing.Size(112, 16)
        Me.UCOA.TabIndex = 2712
        '
        'UCOB
        '
        Me.UCOB.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.UCOB.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UCOB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.UCOB.Location = New System.Drawing.Point(30, 42)
        Me.UCOB.Name = "UCOB"
        Me.UCOB.ScrollSet = 0!
        Me.UCOB.Size = New System.Drawing.Size(112, 16)
        Me.UCOB.TabIndex = 2711
        '
        'UCOG
        '
        Me.UCOG.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.UCOG.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UCOG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.UCOG.Location = New System.Drawing.Point(30, 24)
        Me.UCOG.Name = "UCOG"
        Me.UCOG.ScrollSet = 0!
        Me.UCOG.Size = New System.Drawing.Size(112, 16)
        Me.UCOG.TabIndex = 2710
        '
        'UCOR
        '
        Me.UCOR.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.UCOR.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UCOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.UCOR.Location = New System.Drawing.Point(30, 6)
        Me.UCOR.Name = "UCOR"
        Me.UCOR.ScrollSet = 0!
        Me.UCOR.Size = New System.Drawing.Size(112, 16)
        Me.UCOR.TabIndex = 2709
        '
        'LCOG
        '
        Me.LCOG.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LCOG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LCOG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LCOG.Location = New System.Drawing.Point(144, 26)
        Me.LCOG.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LCOG.MaxLength = 3
        Me.LCOG.Name = "LCOG"
        Me.LCOG.Size = New System.Drawing.Size(30, 15)
        Me.LCOG.TabIndex = 1
        Me.LCOG.Text = "255"
        Me.LCOG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LCOB
        '
        Me.LCOB.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LCOB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LCOB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LCOB.Location = New System.Drawing.Point(144, 44)
        Me.LCOB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LCOB.MaxLength = 3
        Me.LCOB.Name = "LCOB"
        Me.LCOB.Size = New System.Drawing.Size(30, 15)
        Me.LCOB.TabIndex = 2
        Me.LCOB.Text = "255"
        Me.LCOB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LCOA
        '
        Me.LCOA.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LCOA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LCOA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LCOA.Location = New System.Drawing.Point(144, 62)
        Me.LCOA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LCOA.MaxLength = 3
        Me.LCOA.Name = "LCOA"
        Me.LCOA.Size = New System.Drawing.Size(30, 15)
        Me.LCOA.TabIndex = 3
        Me.LCOA.Text = "255"
        Me.LCOA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LCOR
        '
        Me.LCOR.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LCOR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LCOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LCOR.Location = New System.Drawing.Point(144, 8)
        Me.LCOR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LCOR.MaxLength = 3
        Me.LCOR.Name = "LCOR"
        Me.LCOR.Size = New System.Drawing.Size(30, 15)
        Me.LCOR.TabIndex = 0
        Me.LCOR.Text = "255"
        Me.LCOR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoEllipsis = True
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(6, 42)
        Me.Label27.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(24, 16)
        Me.Label27.TabIndex = 103
        Me.Label27.Text = "B"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.AutoEllipsis = True
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(6, 60)
        Me.Label31.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(24, 16)
        Me.Label31.TabIndex = 104
        Me.Label31.Text = "A"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.AutoEllipsis = True
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(6, 6)
        Me.Label37.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(24, 16)
        Me.Label37.TabIndex = 101
        Me.Label37.Text = "R"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PM5E
        '
        Me.PM5E.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM5E.Controls.Add(Me.LM5B)
        Me.PM5E.Controls.Add(Me.PCOE)
        Me.PM5E.Controls.Add(Me.PCOA)
        Me.PM5E.Controls.Add(Me.PCOC)
        Me.PM5E.Controls.Add(Me.PCOX)
        Me.PM5E.Controls.Add(Me.PCOB)
        Me.PM5E.Controls.Add(Me.PCOD)
        Me.PM5E.Controls.Add(Me.PCOF)
        Me.PM5E.Location = New System.Drawing.Point(354, 0)
        Me.PM5E.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM5E.Name = "PM5E"
        Me.PM5E.Size = New System.Drawing.Size(168, 84)
        Me.PM5E.TabIndex = 2667
        '
        'LM5B
        '
        Me.LM5B.AutoEllipsis = True
        Me.LM5B.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM5B.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM5B.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM5B.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM5B.Location = New System.Drawing.Point(0, 68)
        Me.LM5B.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM5B.Name = "LM5B"
        Me.LM5B.Size = New System.Drawing.Size(168, 16)
        Me.LM5B.TabIndex = 2662
        Me.LM5B.Text = "More Colors"
        Me.LM5B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PCOE
        '
        Me.PCOE.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PCOE.Location = New System.Drawing.Point(144, 42)
        Me.PCOE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOE.Name = "PCOE"
        Me.PCOE.Size = New System.Drawing.Size(16, 16)
        Me.PCOE.TabIndex = 2664
        Me.PCOE.TabStop = False
        '
        'PCOA
        '
        Me.PCOA.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PCOA.Location = New System.Drawing.Point(36, 24)
        Me.PCOA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOA.Name = "PCOA"
        Me.PCOA.Size = New System.Drawing.Size(28, 28)
        Me.PCOA.TabIndex = 2617
        Me.PCOA.TabStop = False
        '
        'PCOC
        '
        Me.PCOC.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PCOC.Location = New System.Drawing.Point(66, 18)
        Me.PCOC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOC.Name = "PCOC"
        Me.PCOC.Size = New System.Drawing.Size(16, 16)
        Me.PCOC.TabIndex = 2619
        Me.PCOC.TabStop = False
        '
        'PCOX
        '
        Me.PCOX.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PCOX.Location = New System.Drawing.Point(6, 30)
        Me.PCOX.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOX.Name = "PCOX"
        Me.PCOX.Size = New System.Drawing.Size(16, 16)
        Me.PCOX.TabIndex = 2597
        Me.PCOX.TabStop = False
        '
        'PCOB
        '
        Me.PCOB.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PCOB.Location = New System.Drawing.Point(72, 42)
        Me.PCOB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOB.Name = "PCOB"
        Me.PCOB.Size = New System.Drawing.Size(16, 16)
        Me.PCOB.TabIndex = 2618
        Me.PCOB.TabStop = False
        '
        'PCOD
        '
        Me.PCOD.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PCOD.Location = New System.Drawing.Point(108, 24)
        Me.PCOD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOD.Name = "PCOD"
        Me.PCOD.Size = New System.Drawing.Size(28, 28)
        Me.PCOD.TabIndex = 2620
        Me.PCOD.TabStop = False
        '
        'PCOF
        '
        Me.PCOF.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PCOF.Location = New System.Drawing.Point(138, 18)
        Me.PCOF.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOF.Name = "PCOF"
        Me.PCOF.Size = New System.Drawing.Size(16, 16)
        Me.PCOF.TabIndex = 2665
        Me.PCOF.TabStop = False
        '
        'PM5C
        '
        Me.PM5C.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM5C.Controls.Add(Me.PIAE1)
        Me.PM5C.Controls.Add(Me.PALE1)
        Me.PM5C.Controls.Add(Me.LM5A)
        Me.PM5C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.PM5C.Location = New System.Drawing.Point(870, 0)
        Me.PM5C.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM5C.Name = "PM5C"
        Me.PM5C.Size = New System.Drawing.Size(120, 84)
        Me.PM5C.TabIndex = 2683
        '
        'PIAE1
        '
        Me.PIAE1.BackColor = System.Drawing.Color.White
        Me.PIAE1.Location = New System.Drawing.Point(48, 12)
        Me.PIAE1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PIAE1.Name = "PIAE1"
        Me.PIAE1.Size = New System.Drawing.Size(18, 18)
        Me.PIAE1.TabIndex = 2743
        Me.PIAE1.TabStop = False
        '
        'PALE1
        '
        Me.PALE1.AlignAt = "1"
        Me.PALE1.Location = New System.Drawing.Point(0, 30)
        Me.PALE1.Name = "PALE1"
        Me.PALE1.Size = New System.Drawing.Size(120, 32)
        Me.PALE1.TabIndex = 2744
        Me.PALE1.TabStop = False
        Me.PALE1.Text = "Show More Colors"
        Me.PALE1.Title = "Show More Colors"
        '
        'LM5A
        '
        Me.LM5A.AutoEllipsis = True
        Me.LM5A.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM5A.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM5A.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM5A.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM5A.Location = New System.Drawing.Point(0, 68)
        Me.LM5A.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM5A.Name = "LM5A"
        Me.LM5A.Size = New System.Drawing.Size(120, 16)
        Me.LM5A.TabIndex = 2662
        Me.LM5A.Text = "Color Variant"
        Me.LM5A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PM5F
        '
        Me.PM5F.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM5F.Controls.Add(Me.pPenSize)
        Me.PM5F.Controls.Add(Me.LM5C)
        Me.PM5F.Location = New System.Drawing.Point(540, 0)
        Me.PM5F.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM5F.Name = "PM5F"
        Me.PM5F.Size = New System.Drawing.Size(138, 84)
        Me.PM5F.TabIndex = 2682
        '
        'pPenSize
        '
        Me.pPenSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pPenSize.ContextMenuStrip = Me.CMPL
        Me.pPenSize.Location = New System.Drawing.Point(1, 11)
        Me.pPenSize.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pPenSize.Name = "pPenSize"
        Me.pPenSize.Size = New System.Drawing.Size(130, 55)
        Me.pPenSize.TabIndex = 2711
        Me.pPenSize.TabStop = False
        '
        'LM5C
        '
        Me.LM5C.AutoEllipsis = True
        Me.LM5C.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM5C.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM5C.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM5C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM5C.Location = New System.Drawing.Point(0, 68)
        Me.LM5C.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM5C.Name = "LM5C"
        Me.LM5C.Size = New System.Drawing.Size(138, 16)
        Me.LM5C.TabIndex = 2662
        Me.LM5C.Text = "Pen Size"
        Me.LM5C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PM5G
        '
        Me.PM5G.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM5G.Controls.Add(Me.pPalette)
        Me.PM5G.Controls.Add(Me.LM5D)
        Me.PM5G.Location = New System.Drawing.Point(696, 0)
        Me.PM5G.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM5G.Name = "PM5G"
        Me.PM5G.Size = New System.Drawing.Size(156, 84)
        Me.PM5G.TabIndex = 2683
        '
        'pPalette
        '
        Me.pPalette.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pPalette.ContextMenuStrip = Me.CMPL
        Me.pPalette.Location = New System.Drawing.Point(6, 6)
        Me.pPalette.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pPalette.Name = "pPalette"
        Me.pPalette.Size = New System.Drawing.Size(144, 60)
        Me.pPalette.TabIndex = 2710
        Me.pPalette.TabStop = False
        '
        'LM5D
        '
        Me.LM5D.AutoEllipsis = True
        Me.LM5D.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM5D.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM5D.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM5D.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM5D.Location = New System.Drawing.Point(0, 68)
        Me.LM5D.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM5D.Name = "LM5D"
        Me.LM5D.Size = New System.Drawing.Size(156, 16)
        Me.LM5D.TabIndex = 2662
        Me.LM5D.Text = "Palette"
        Me.LM5D.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PM5H
        '
        Me.PM5H.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM5H.Controls.Add(Me.PDRE)
        Me.PM5H.Controls.Add(Me.PDRD)
        Me.PM5H.Controls.Add(Me.PDRA)
        Me.PM5H.Controls.Add(Me.PDRC)
        Me.PM5H.Controls.Add(Me.PDRB)
        Me.PM5H.Controls.Add(Me.LM5E)
        Me.PM5H.Location = New System.Drawing.Point(12, 0)
        Me.PM5H.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM5H.Name = "PM5H"
        Me.PM5H.Size = New System.Drawing.Size(132, 84)
        Me.PM5H.TabIndex = 2685
        '
        'PDRE
        '
        Me.PDRE.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PDRE.Location = New System.Drawing.Point(102, 24)
        Me.PDRE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PDRE.Name = "PDRE"
        Me.PDRE.Size = New System.Drawing.Size(22, 22)
        Me.PDRE.TabIndex = 2694
        Me.PDRE.TabStop = False
        '
        'PDRD
        '
        Me.PDRD.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PDRD.Location = New System.Drawing.Point(78, 24)
        Me.PDRD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PDRD.Name = "PDRD"
        Me.PDRD.Size = New System.Drawing.Size(22, 22)
        Me.PDRD.TabIndex = 2693
        Me.PDRD.TabStop = False
        '
        'PDRA
        '
        Me.PDRA.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PDRA.Location = New System.Drawing.Point(6, 24)
        Me.PDRA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PDRA.Name = "PDRA"
        Me.PDRA.Size = New System.Drawing.Size(22, 22)
        Me.PDRA.TabIndex = 2690
        Me.PDRA.TabStop = False
        '
        'PDRC
        '
        Me.PDRC.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PDRC.Location = New System.Drawing.Point(54, 24)
        Me.PDRC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PDRC.Name = "PDRC"
        Me.PDRC.Size = New System.Drawing.Size(22, 22)
        Me.PDRC.TabIndex = 2692
        Me.PDRC.TabStop = False
        '
        'PDRB
        '
        Me.PDRB.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PDRB.Location = New System.Drawing.Point(30, 24)
        Me.PDRB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PDRB.Name = "PDRB"
        Me.PDRB.Size = New System.Drawing.Size(22, 22)
        Me.PDRB.TabIndex = 2691
        Me.PDRB.TabStop = False
        '
        'LM5E
        '
        Me.LM5E.AutoEllipsis = True
        Me.LM5E.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM5E.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM5E.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM5E.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM5E.Location = New System.Drawing.Point(0, 68)
        Me.LM5E.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM5E.Name = "LM5E"
        Me.LM5E.Size = New System.Drawing.Size(132, 16)
        Me.LM5E.TabIndex = 2662
        Me.LM5E.Text = "Dash Style"
        Me.LM5E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PM5A
        '
        Me.PM5A.BackColor = System.Drawing.Color.White
        Me.PM5A.Controls.Add(Me.PM5H)
        Me.PM5A.Controls.Add(Me.PM5G)
        Me.PM5A.Controls.Add(Me.PM5F)
        Me.PM5A.Controls.Add(Me.PM5C)
        Me.PM5A.Controls.Add(Me.PM5E)
        Me.PM5A.Controls.Add(Me.PM5D)
        Me.PM5A.Controls.Add(Me.PM5B)
        Me.PM5A.Location = New System.Drawing.Point(42, 84)
        Me.PM5A.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM5A.Name = "PM5A"
        Me.PM5A.Size = New System.Drawing.Size(12, 84)
        Me.PM5A.TabIndex = 2708
        '
        'dlgPrint
        '
        Me.dlgPrint.UseEXDialog = True
        '
        'dlgPrintPreview
        '
        Me.dlgPrintPreview.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.dlgPrintPreview.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.dlgPrintPreview.ClientSize = New System.Drawing.Size(400, 300)
        Me.dlgPrintPreview.Enabled = True
        Me.dlgPrintPreview.Icon = CType(resources.GetObject("dlgPrintPreview.Icon"), System.Drawing.Icon)
        Me.dlgPrintPreview.Name = "dlgPrintPreview"
        Me.dlgPrintPreview.UseAntiAlias = True
        Me.dlgPrintPreview.Visible = False
        '
        'TrayIcon
        '
        Me.TrayIcon.ContextMenuStrip = Me.CMTM
        Me.TrayIcon.Text = "CalvaVex Creative Studio"
        Me.TrayIcon.Visible = True
        '
        'PNTM
        '
        Me.PNTM.BackColor = System.Drawing.Color.White
        Me.PNTM.Controls.Add(Me.UTemplates1)
        Me.PNTM.Controls.Add(Me.PETM)
        Me.PNTM.Location = New System.Drawing.Point(1080, 102)
        Me.PNTM.Name = "PNTM"
        Me.PNTM.Size = New System.Drawing.Size(30, 30)
        Me.PNTM.TabIndex = 2734
        '
        'UTemplates1
        '
        Me.UTemplates1.BackColor = System.Drawing.Color.White
        Me.UTemplates1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UTemplates1.Location = New System.Drawing.Point(12, 42)
        Me.UTemplates1.Name = "UTemplates1"
        Me.UTemplates1.Size = New System.Drawing.Size(180, 180)
        Me.UTemplates1.TabIndex = 2693
        '
        'PETM
        '
        Me.PETM.BackColor = System.Drawing.Color.White
        Me.PETM.Location = New System.Drawing.Point(6, 6)
        Me.PETM.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PETM.Name = "PETM"
        Me.PETM.Size = New System.Drawing.Size(18, 18)
        Me.PETM.TabIndex = 2683
        Me.PETM.TabStop = False
        '
        'CMSO
        '
        Me.CMSO.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMSO.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SMO01ToolStripMenuItem, Me.SMO02ToolStripMenuItem})
        Me.CMSO.Name = "CMPD"
        Me.CMSO.Size = New System.Drawing.Size(142, 48)
        '
        'SMO01ToolStripMenuItem
        '
        Me.SMO01ToolStripMenuItem.Checked = True
        Me.SMO01ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SMO01ToolStripMenuItem.Name = "SMO01ToolStripMenuItem"
        Me.SMO01ToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.SMO01ToolStripMenuItem.Text = "Light Style 1."
        '
        'SMO02ToolStripMenuItem
        '
        Me.SMO02ToolStripMenuItem.Name = "SMO02ToolStripMenuItem"
        Me.SMO02ToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.SMO02ToolStripMenuItem.Text = "Light Style 2."
        '
        'CMRL
        '
        Me.CMRL.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMRL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RFL00ToolStripMenuItem, Me.ToolStripMenuItem46, Me.RFL01ToolStripMenuItem, Me.RFL02ToolStripMenuItem, Me.ToolStripMenuItem47, Me.RFL03ToolStripMenuItem, Me.RFL04ToolStripMenuItem, Me.ToolStripMenuItem48, Me.RFL05ToolStripMenuItem, Me.RFL06ToolStripMenuItem})
        Me.CMRL.Name = "CMPD"
        Me.CMRL.Size = New System.Drawing.Size(178, 176)
        '
        'RFL00ToolStripMenuItem
        '
        Me.RFL00ToolStripMenuItem.Name = "RFL00ToolStripMenuItem"
        Me.RFL00ToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.RFL00ToolStripMenuItem.Text = "Use Own Reflection"
        '
        'ToolStripMenuItem46
        '
        Me.ToolStripMenuItem46.Name = "ToolStripMenuItem46"
        Me.ToolStripMenuItem46.Size = New System.Drawing.Size(174, 6)
        '
        'RFL01ToolStripMenuItem
        '
        Me.RFL01ToolStripMenuItem.Checked = True
        Me.RFL01ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RFL01ToolStripMenuItem.Name = "RFL01ToolStripMenuItem"
        Me.RFL01ToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.RFL01ToolStripMenuItem.Text = "Reflection Style 1."
        '
        'RFL02ToolStripMenuItem
        '
        Me.RFL02ToolStripMenuItem.Name = "RFL02ToolStripMenuItem"
        Me.RFL02ToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.RFL02ToolStripMenuItem.Text = "Reflection Style 2."
        '
        'ToolStripMenuItem47
        '
        Me.ToolStripMenuItem47.Name = "ToolStripMenuItem47"
        Me.ToolStripMenuItem47.Size = New System.Drawing.Size(174, 6)
        '
        'RFL03ToolStripMenuItem
        '
        Me.RFL03ToolStripMenuItem.Name = "RFL03ToolStripMenuItem"
        Me.RFL03ToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.RFL03ToolStripMenuItem.Text = "Reflection Style 3."
        '
        'RFL04ToolStripMenuItem
        '
        Me.RFL04ToolStripMenuItem.Name = "RFL04ToolStripMenuItem"
        Me.RFL04ToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.RFL04ToolStripMenuItem.Text = "Reflection Style 4."
        '
        'ToolStripMenuItem48
        '
        Me.ToolStripMenuItem48.Name = "ToolStripMenuItem48"
        Me.ToolStripMenuItem48.Size = New System.Drawing.Size(174, 6)
        '
        'RFL05ToolStripMenuItem
        '
        Me.RFL05ToolStripMenuItem.Name = "RFL05ToolStripMenuItem"
        Me.RFL05ToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.RFL05ToolStripMenuItem.Text = "Reflection Style 5."
        '
        'RFL06ToolStripMenuItem
        '
        Me.RFL06ToolStripMenuItem.Name = "RFL06ToolStripMenuItem"
        Me.RFL06ToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.RFL06ToolStripMenuItem.Text = "Reflection Style 6."
        '
        'PM4B
        '
        Me.PM4B.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM4B.Location = New System.Drawing.Point(0, 0)
        Me.PM4B.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM4B.Name = "PM4B"
        Me.PM4B.Size = New System.Drawing.Size(16, 16)
        Me.PM4B.TabIndex = 2680
        Me.PM4B.TabStop = False
        '
        'PM4C
        '
        Me.PM4C.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM4C.Controls.Add(Me.PIAD1)
        Me.PM4C.Controls.Add(Me.LM4A)
        Me.PM4C.Controls.Add(Me.TXXC)
        Me.PM4C.Controls.Add(Me.TXYC)
        Me.PM4C.Controls.Add(Me.Label30)
        Me.PM4C.Controls.Add(Me.Label29)
        Me.PM4C.Location = New System.Drawing.Point(12, 0)
        Me.PM4C.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM4C.Name = "PM4C"
        Me.PM4C.Size = New System.Drawing.Size(126, 84)
        Me.PM4C.TabIndex = 2665
        '
        'PIAD1
        '
        Me.PIAD1.BackColor = System.Drawing.Color.White
        Me.PIAD1.Location = New System.Drawing.Point(60, 6)
        Me.PIAD1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PIAD1.Name = "PIAD1"
        Me.PIAD1.Size = New System.Drawing.Size(18, 18)
        Me.PIAD1.TabIndex = 2746
        Me.PIAD1.TabStop = False
        '
        'LM4A
        '
        Me.LM4A.AutoEllipsis = True
        Me.LM4A.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM4A.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM4A.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM4A.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM4A.Location = New System.Drawing.Point(0, 68)
        Me.LM4A.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM4A.Name = "LM4A"
        Me.LM4A.Size = New System.Drawing.Size(126, 16)
        Me.LM4A.TabIndex = 2662
        Me.LM4A.Text = "Calibration"
        Me.LM4A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TXXC
        '
        Me.TXXC.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TXXC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXXC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TXXC.Location = New System.Drawing.Point(36, 30)
        Me.TXXC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TXXC.MaxLength = 5
        Me.TXXC.Name = "TXXC"
        Me.TXXC.Size = New System.Drawing.Size(30, 15)
        Me.TXXC.TabIndex = 2647
        Me.TXXC.Text = "0"
        Me.TXXC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXYC
        '
        Me.TXYC.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TXYC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXYC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.TXYC.Location = New System.Drawing.Point(90, 30)
        Me.TXYC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TXYC.MaxLength = 5
        Me.TXYC.Name = "TXYC"
        Me.TXYC.Size = New System.Drawing.Size(30, 15)
        Me.TXYC.TabIndex = 2650
        Me.TXYC.Text = "0"
        Me.TXYC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoEllipsis = True
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(12, 30)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(18, 13)
        Me.Label30.TabIndex = 2673
        Me.Label30.Text = "X"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.AutoEllipsis = True
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(72, 30)
        Me.Label29.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(18, 13)
        Me.Label29.TabIndex = 2674
        Me.Label29.Text = "Y"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PM4E
        '
        Me.PM4E.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM4E.Controls.Add(Me.PIAD4)
        Me.PM4E.Controls.Add(Me.UATR)
        Me.PM4E.Controls.Add(Me.LM4C)
        Me.PM4E.Controls.Add(Me.LATR)
        Me.PM4E.Controls.Add(Me.LRTA)
        Me.PM4E.Controls.Add(Me.LRTB)
        Me.PM4E.Controls.Add(Me.PRTB)
        Me.PM4E.Location = New System.Drawing.Point(318, 0)
        Me.PM4E.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM4E.Name = "PM4E"
        Me.PM4E.Size = New System.Drawing.Size(150, 84)
        Me.PM4E.TabIndex = 2666
        '
        'PIAD4
        '
        Me.PIAD4.BackColor = System.Drawing.Color.White
        Me.PIAD4.Location = New System.Drawing.Point(102, 12)
        Me.PIAD4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PIAD4.Name = "PIAD4"
        Me.PIAD4.Size = New System.Drawing.Size(18, 18)
        Me.PIAD4.TabIndex = 2747
        Me.PIAD4.TabStop = False
        '
        'UATR
        '
        Me.UATR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UATR.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.UATR.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UATR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.UATR.Location = New System.Drawing.Point(6, 30)
        Me.UATR.Name = "UATR"
        Me.UATR.ScrollSet = 0!
        Me.UATR.Size = New System.Drawing.Size(112, 16)
        Me.UATR.TabIndex = 2710
        '
        'LM4C
        '
        Me.LM4C.AutoEllipsis = True
        Me.LM4C.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LM4C.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LM4C.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LM4C.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LM4C.Location = New System.Drawing.Point(0, 68)
        Me.LM4C.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LM4C.Name = "LM4C"
        Me.LM4C.Size = New System.Drawing.Size(150, 16)
        Me.LM4C.TabIndex = 2662
        Me.LM4C.Text = "Rotation"
        Me.LM4C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LATR
        '
        Me.LATR.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LATR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LATR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LATR.Location = New System.Drawing.Point(120, 32)
        Me.LATR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LATR.MaxLength = 4
        Me.LATR.Name = "LATR"
        Me.LATR.Size = New System.Drawing.Size(30, 15)
        Me.LATR.TabIndex = 2668
        Me.LATR.Text = "0"
        Me.LATR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LRTA
        '
        Me.LRTA.AutoEllipsis = True
        Me.LRTA.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LRTA.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LRTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LRTA.Location = New System.Drawing.Point(6, 48)
        Me.LRTA.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LRTA.Name = "LRTA"
        Me.LRTA.Size = New System.Drawing.Size(42, 13)
        Me.LRTA.TabIndex = 2670
        Me.LRTA.Text = "L90°"
        Me.LRTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LRTB
        '
        Me.LRTB.AutoEllipsis = True
        Me.LRTB.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.LRTB.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LRTB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LRTB.Location = New System.Drawing.Point(78, 48)
        Me.LRTB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LRTB.Name = "LRTB"
        Me.LRTB.Size = New System.Drawing.Size(42, 13)
        Me.LRTB.TabIndex = 2671
        Me.LRTB.Text = "R90°"
        Me.LRTB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PRTB
        '
        Me.PRTB.BackColor = System.Drawing.Color.White
        Me.PRTB.Location = New System.Drawing.Point(18, 6)
        Me.PRTB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PRTB.Name = "PRTB"
        Me.PRTB.Size = New System.Drawing.Size(16, 16)
        Me.PRTB.TabIndex = 2711
        Me.PRTB.TabStop = False
        '
        'PM4D
        '
        Me.PM4D.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PM4D.Controls.Add(Me.PTAF)
        Me.PM4D.Controls.Add(Me.PTAE)
        Me.PM4D.Controls.Add(Me.LM4B)
        Me.PM4D.Controls.Add(Me.PTAB)
        Me.PM4D.Controls.Add(Me.PTAD)
        Me.PM4D.Controls.Add(Me.PTAA)
        Me.PM4D.Controls.Add(Me.PTAC)
        Me.PM4D.Location = New System.Drawing.Point(156, 0)
        Me.PM4D.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PM4D.Name = "PM4D"
        Me.PM4D.Size = New System.Drawing.Size(144, 84)
        Me.PM4D.TabIndex = 2666
        '
        'PTAF
        '
        Me.PTAF.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PTAF.Location = New System.Drawing.Point(120, 24)
        Me.PTAF.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTAF.Name = "PTAF"
    End Sub

End Class
