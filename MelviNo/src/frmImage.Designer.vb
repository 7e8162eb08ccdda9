Partial Class frmImage
    Inherits MetroFramework.Forms.MetroForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TmUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.LAHU = New System.Windows.Forms.TextBox()
        Me.LASA = New System.Windows.Forms.TextBox()
        Me.LABR = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LACB = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.LACG = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.LACR = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LARO = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.LARF = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TmColors = New System.Windows.Forms.Timer(Me.components)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TXBS = New System.Windows.Forms.TextBox()
        Me.TXCS = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.bSize = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PZUB = New System.Windows.Forms.PictureBox()
        Me.TXPR = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PZUA = New System.Windows.Forms.PictureBox()
        Me.TmClose = New System.Windows.Forms.Timer(Me.components)
        Me.MSIM = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetDefaultImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvertColorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrayscaleImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteFromClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectPhotofiltreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MakeTransparentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeepShapeAspectRatioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResizeImageToShapeSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CHRZ = New System.Windows.Forms.CheckBox()
        Me.PTH4 = New System.Windows.Forms.PictureBox()
        Me.PTH1 = New System.Windows.Forms.PictureBox()
        Me.PTH5 = New System.Windows.Forms.PictureBox()
        Me.PTH2 = New System.Windows.Forms.PictureBox()
        Me.PTH7 = New System.Windows.Forms.PictureBox()
        Me.PTH8 = New System.Windows.Forms.PictureBox()
        Me.PTH3 = New System.Windows.Forms.PictureBox()
        Me.PTH6 = New System.Windows.Forms.PictureBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.bClose1 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.UXBP = New uScroll()
        Me.UXBS = New uScroll()
        Me.UXCS = New uScroll()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.bClose2 = New System.Windows.Forms.Button()
        Me.UACB = New uScroll()
        Me.UACR = New uScroll()
        Me.UACG = New uScroll()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.bColor1 = New System.Windows.Forms.Button()
        Me.ChkReflection = New System.Windows.Forms.CheckBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.UATR = New uScroll()
        Me.LATR = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.bClose4 = New System.Windows.Forms.Button()
        Me.UARF = New uScroll()
        Me.UARO = New uScroll()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ChkFade = New System.Windows.Forms.CheckBox()
        Me.bColor = New System.Windows.Forms.Button()
        Me.PCOLOR = New System.Windows.Forms.PictureBox()
        Me.bClose5 = New System.Windows.Forms.Button()
        Me.TXRF = New System.Windows.Forms.TextBox()
        Me.TXFA = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.bClose3 = New System.Windows.Forms.Button()
        Me.UAHU = New uScroll()
        Me.UABR = New uScroll()
        Me.UASA = New uScroll()
        Me.TB01 = New System.Windows.Forms.PictureBox()
        Me.TB02 = New System.Windows.Forms.PictureBox()
        Me.TB03 = New System.Windows.Forms.PictureBox()
        Me.TB04 = New System.Windows.Forms.PictureBox()
        Me.TB05 = New System.Windows.Forms.PictureBox()
        Me.IMGP = New System.Windows.Forms.PictureBox()
        Me.TmCheck = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PZUB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PZUA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MSIM.SuspendLayout()
        CType(Me.PTH4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTH1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTH5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTH2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTH7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTH8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTH3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTH6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.PCOLOR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.TB01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IMGP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(78, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 16)
        Me.Label1.TabIndex = 2778
        Me.Label1.Text = "Hue:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(174, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 16)
        Me.Label2.TabIndex = 2784
        Me.Label2.Text = "-180"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(216, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 16)
        Me.Label9.TabIndex = 2792
        Me.Label9.Text = "0"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(252, 114)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 16)
        Me.Label11.TabIndex = 2791
        Me.Label11.Text = "+100"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(174, 114)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 16)
        Me.Label12.TabIndex = 2790
        Me.Label12.Text = "-100"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(216, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 16)
        Me.Label3.TabIndex = 2789
        Me.Label3.Text = "0"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(252, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 16)
        Me.Label4.TabIndex = 2788
        Me.Label4.Text = "+100"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(174, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 16)
        Me.Label8.TabIndex = 2787
        Me.Label8.Text = "-100"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(216, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 16)
        Me.Label10.TabIndex = 2786
        Me.Label10.Text = "0"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(252, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 16)
        Me.Label7.TabIndex = 2785
        Me.Label7.Text = "+180"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(78, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 16)
        Me.Label5.TabIndex = 2779
        Me.Label5.Text = "Saturation:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(78, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 16)
        Me.Label6.TabIndex = 2780
        Me.Label6.Text = "Brightness:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TmUpdate
        '
        '
        'LAHU
        '
        Me.LAHU.BackColor = System.Drawing.Color.White
        Me.LAHU.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LAHU.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LAHU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LAHU.Location = New System.Drawing.Point(288, 49)
        Me.LAHU.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LAHU.MaxLength = 4
        Me.LAHU.Name = "LAHU"
        Me.LAHU.Size = New System.Drawing.Size(36, 15)
        Me.LAHU.TabIndex = 7
        Me.LAHU.Text = "0"
        Me.LAHU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LASA
        '
        Me.LASA.BackColor = System.Drawing.Color.White
        Me.LASA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LASA.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LASA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LASA.Location = New System.Drawing.Point(288, 91)
        Me.LASA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LASA.MaxLength = 4
        Me.LASA.Name = "LASA"
        Me.LASA.Size = New System.Drawing.Size(36, 15)
        Me.LASA.TabIndex = 8
        Me.LASA.Text = "0"
        Me.LASA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LABR
        '
        Me.LABR.BackColor = System.Drawing.Color.White
        Me.LABR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LABR.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LABR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LABR.Location = New System.Drawing.Point(288, 133)
        Me.LABR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LABR.MaxLength = 4
        Me.LABR.Name = "LABR"
        Me.LABR.Size = New System.Drawing.Size(36, 15)
        Me.LABR.TabIndex = 9
        Me.LABR.Text = "0"
        Me.LABR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.White
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(78, 48)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(90, 16)
        Me.Label33.TabIndex = 2778
        Me.Label33.Text = "Red:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.White
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(78, 132)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(90, 16)
        Me.Label34.TabIndex = 2780
        Me.Label34.Text = "Blue:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LACB
        '
        Me.LACB.BackColor = System.Drawing.Color.White
        Me.LACB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LACB.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LACB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LACB.Location = New System.Drawing.Point(288, 133)
        Me.LACB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LACB.MaxLength = 4
        Me.LACB.Name = "LACB"
        Me.LACB.Size = New System.Drawing.Size(36, 15)
        Me.LACB.TabIndex = 6
        Me.LACB.Text = "0"
        Me.LACB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.White
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(78, 90)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(90, 16)
        Me.Label35.TabIndex = 2779
        Me.Label35.Text = "Green:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.White
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(252, 30)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(35, 16)
        Me.Label36.TabIndex = 2785
        Me.Label36.Text = "+180"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LACG
        '
        Me.LACG.BackColor = System.Drawing.Color.White
        Me.LACG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LACG.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LACG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LACG.Location = New System.Drawing.Point(288, 91)
        Me.LACG.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LACG.MaxLength = 4
        Me.LACG.Name = "LACG"
        Me.LACG.Size = New System.Drawing.Size(36, 15)
        Me.LACG.TabIndex = 5
        Me.LACG.Text = "0"
        Me.LACG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.White
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(216, 30)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(30, 16)
        Me.Label37.TabIndex = 2786
        Me.Label37.Text = "0"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.White
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(174, 72)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(33, 16)
        Me.Label38.TabIndex = 2787
        Me.Label38.Text = "-180"
        '
        'LACR
        '
        Me.LACR.BackColor = System.Drawing.Color.White
        Me.LACR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LACR.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LACR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LACR.Location = New System.Drawing.Point(288, 49)
        Me.LACR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LACR.MaxLength = 4
        Me.LACR.Name = "LACR"
        Me.LACR.Size = New System.Drawing.Size(36, 15)
        Me.LACR.TabIndex = 4
        Me.LACR.Text = "0"
        Me.LACR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(252, 72)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(35, 16)
        Me.Label39.TabIndex = 2788
        Me.Label39.Text = "+180"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.White
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(216, 72)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(30, 16)
        Me.Label40.TabIndex = 2789
        Me.Label40.Text = "0"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.White
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(174, 30)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(33, 16)
        Me.Label41.TabIndex = 2784
        Me.Label41.Text = "-180"
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.White
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(174, 114)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(33, 16)
        Me.Label42.TabIndex = 2790
        Me.Label42.Text = "-180"
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.White
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(216, 114)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(30, 16)
        Me.Label43.TabIndex = 2792
        Me.Label43.Text = "0"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.White
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label44.Location = New System.Drawing.Point(252, 114)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(35, 16)
        Me.Label44.TabIndex = 2791
        Me.Label44.Text = "+180"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(78, 90)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(90, 16)
        Me.Label21.TabIndex = 2778
        Me.Label21.Text = "Reflection:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(78, 48)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(90, 16)
        Me.Label23.TabIndex = 2779
        Me.Label23.Text = "Rotation:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.White
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(252, 72)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(35, 16)
        Me.Label24.TabIndex = 2785
        Me.Label24.Text = "+180"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LARO
        '
        Me.LARO.BackColor = System.Drawing.Color.White
        Me.LARO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LARO.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LARO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LARO.Location = New System.Drawing.Point(288, 49)
        Me.LARO.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LARO.MaxLength = 4
        Me.LARO.Name = "LARO"
        Me.LARO.Size = New System.Drawing.Size(36, 15)
        Me.LARO.TabIndex = 11
        Me.LARO.Text = "0"
        Me.LARO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.White
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(216, 72)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 16)
        Me.Label25.TabIndex = 2786
        Me.Label25.Text = "0"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(174, 30)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(33, 16)
        Me.Label26.TabIndex = 2787
        Me.Label26.Text = "-180"
        '
        'LARF
        '
        Me.LARF.BackColor = System.Drawing.Color.White
        Me.LARF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LARF.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LARF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LARF.Location = New System.Drawing.Point(288, 91)
        Me.LARF.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LARF.MaxLength = 4
        Me.LARF.Name = "LARF"
        Me.LARF.Size = New System.Drawing.Size(36, 15)
        Me.LARF.TabIndex = 10
        Me.LARF.Text = "0"
        Me.LARF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.White
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(252, 30)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 16)
        Me.Label27.TabIndex = 2788
        Me.Label27.Text = "+180"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.White
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(216, 30)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, 16)
        Me.Label28.TabIndex = 2789
        Me.Label28.Text = "0"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.White
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(174, 72)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(33, 16)
        Me.Label29.TabIndex = 2784
        Me.Label29.Text = "-180"
        '
        'TmColors
        '
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(306, 72)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 16)
        Me.Label13.TabIndex = 2856
        Me.Label13.Text = "x"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TXBS
        '
        Me.TXBS.BackColor = System.Drawing.Color.White
        Me.TXBS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXBS.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TXBS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXBS.Location = New System.Drawing.Point(288, 91)
        Me.TXBS.MaxLength = 4
        Me.TXBS.Name = "TXBS"
        Me.TXBS.Size = New System.Drawing.Size(36, 15)
        Me.TXBS.TabIndex = 2
        Me.TXBS.Text = "0"
        Me.TXBS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXCS
        '
        Me.TXCS.BackColor = System.Drawing.Color.White
        Me.TXCS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXCS.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TXCS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXCS.Location = New System.Drawing.Point(288, 49)
        Me.TXCS.MaxLength = 4
        Me.TXCS.Name = "TXCS"
        Me.TXCS.Size = New System.Drawing.Size(36, 15)
        Me.TXCS.TabIndex = 1
        Me.TXCS.Text = "0"
        Me.TXCS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(78, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(90, 16)
        Me.Label18.TabIndex = 2849
        Me.Label18.Text = "Size:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bSize
        '
        Me.bSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bSize.Location = New System.Drawing.Point(252, 186)
        Me.bSize.Name = "bSize"
        Me.bSize.Size = New System.Drawing.Size(96, 24)
        Me.bSize.TabIndex = 5
        Me.bSize.Text = "Accept"
        Me.bSize.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(12, 156)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 16)
        Me.Label16.TabIndex = 2874
        Me.Label16.Text = "Zoom:"
        Me.Label16.Visible = False
        '
        'PZUB
        '
        Me.PZUB.BackColor = System.Drawing.Color.White
        Me.PZUB.Location = New System.Drawing.Point(90, 156)
        Me.PZUB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PZUB.Name = "PZUB"
        Me.PZUB.Size = New System.Drawing.Size(18, 18)
        Me.PZUB.TabIndex = 2873
        Me.PZUB.TabStop = False
        Me.PZUB.Visible = False
        '
        'TXPR
        '
        Me.TXPR.BackColor = System.Drawing.Color.White
        Me.TXPR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXPR.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TXPR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXPR.Location = New System.Drawing.Point(288, 133)
        Me.TXPR.MaxLength = 4
        Me.TXPR.Name = "TXPR"
        Me.TXPR.Size = New System.Drawing.Size(36, 15)
        Me.TXPR.TabIndex = 3
        Me.TXPR.Text = "0"
        Me.TXPR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(78, 132)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 16)
        Me.Label14.TabIndex = 2862
        Me.Label14.Text = "Percent:"
        '
        'PZUA
        '
        Me.PZUA.BackColor = System.Drawing.Color.White
        Me.PZUA.Location = New System.Drawing.Point(114, 156)
        Me.PZUA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PZUA.Name = "PZUA"
        Me.PZUA.Size = New System.Drawing.Size(18, 18)
        Me.PZUA.TabIndex = 2872
        Me.PZUA.TabStop = False
        Me.PZUA.Visible = False
        '
        'TmClose
        '
        '
        'MSIM
        '
        Me.MSIM.BackColor = System.Drawing.Color.White
        Me.MSIM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.SettingsToolStripMenuItem})
        Me.MSIM.Location = New System.Drawing.Point(20, 30)
        Me.MSIM.Name = "MSIM"
        Me.MSIM.Size = New System.Drawing.Size(450, 24)
        Me.MSIM.TabIndex = 2950
        Me.MSIM.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenImageToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripMenuItem3, Me.UndoToolStripMenuItem, Me.ResetDefaultImageToolStripMenuItem, Me.ToolStripMenuItem1, Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenImageToolStripMenuItem
        '
        Me.OpenImageToolStripMenuItem.Name = "OpenImageToolStripMenuItem"
        Me.OpenImageToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenImageToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.OpenImageToolStripMenuItem.Text = "Open Image"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save as"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(179, 6)
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.UndoToolStripMenuItem.Text = "Undo..."
        '
        'ResetDefaultImageToolStripMenuItem
        '
        Me.ResetDefaultImageToolStripMenuItem.Name = "ResetDefaultImageToolStripMenuItem"
        Me.ResetDefaultImageToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ResetDefaultImageToolStripMenuItem.Text = "Reset Default Image"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(179, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InvertColorsToolStripMenuItem, Me.GrayscaleImageToolStripMenuItem, Me.ToolStripMenuItem2, Me.CopyToClipboardToolStripMenuItem, Me.PasteFromClipboardToolStripMenuItem, Me.ToolStripMenuItem4, Me.SelectPhotofiltreToolStripMenuItem, Me.MakeTransparentToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'InvertColorsToolStripMenuItem
        '
        Me.InvertColorsToolStripMenuItem.Name = "InvertColorsToolStripMenuItem"
        Me.InvertColorsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.InvertColorsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.InvertColorsToolStripMenuItem.Text = "Invert Colors..."
        '
        'GrayscaleImageToolStripMenuItem
        '
        Me.GrayscaleImageToolStripMenuItem.Name = "GrayscaleImageToolStripMenuItem"
        Me.GrayscaleImageToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.GrayscaleImageToolStripMenuItem.Text = "Grayscale Image"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(224, 6)
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyToClipboardToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.CopyToClipboardToolStripMenuItem.Text = "Copy to Clipboard"
        '
        'PasteFromClipboardToolStripMenuItem
        '
        Me.PasteFromClipboardToolStripMenuItem.Name = "PasteFromClipboardToolStripMenuItem"
        Me.PasteFromClipboardToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteFromClipboardToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.PasteFromClipboardToolStripMenuItem.Text = "Paste from Clipboard"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(224, 6)
        '
        'SelectPhotofiltreToolStripMenuItem
        '
        Me.SelectPhotofiltreToolStripMenuItem.Name = "SelectPhotofiltreToolStripMenuItem"
        Me.SelectPhotofiltreToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.SelectPhotofiltreToolStripMenuItem.Text = "Select Photofiltre"
        '
        'MakeTransparentToolStripMenuItem
        '
        Me.MakeTransparentToolStripMenuItem.Name = "MakeTransparentToolStripMenuItem"
        Me.MakeTransparentToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.MakeTransparentToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.MakeTransparentToolStripMenuItem.Text = "Make Transparent"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KeepShapeAspectRatioToolStripMenuItem, Me.ResizeImageToShapeSizeToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'KeepShapeAspectRatioToolStripMenuItem
        '
        Me.KeepShapeAspectRatioToolStripMenuItem.Name = "KeepShapeAspectRatioToolStripMenuItem"
        Me.KeepShapeAspectRatioToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.KeepShapeAspectRatioToolStripMenuItem.Text = "Keep Shape Aspect Ratio"
        '
        'ResizeImageToShapeSizeToolStripMenuItem
        '
        Me.ResizeImageToShapeSizeToolStripMenuItem.Name = "ResizeImageToShapeSizeToolStripMenuItem"
        Me.ResizeImageToShapeSizeToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.ResizeImageToShapeSizeToolStripMenuItem.Text = "Resize Image to Shape Size"
        '
        'CHRZ
        '
        Me.CHRZ.Checked = True
        Me.CHRZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHRZ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHRZ.Location = New System.Drawing.Point(0, 186)
        Me.CHRZ.Name = "CHRZ"
        Me.CHRZ.Size = New System.Drawing.Size(246, 22)
        Me.CHRZ.TabIndex = 4
        Me.CHRZ.Text = "Square Aspect Ratio"
        Me.CHRZ.UseVisualStyleBackColor = True
        '
        'PTH4
        '
        Me.PTH4.BackColor = System.Drawing.Color.White
        Me.PTH4.Location = New System.Drawing.Point(246, 90)
        Me.PTH4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTH4.Name = "PTH4"
        Me.PTH4.Size = New System.Drawing.Size(16, 16)
        Me.PTH4.TabIndex = 2964
        Me.PTH4.TabStop = False
        '
        'PTH1
        '
        Me.PTH1.BackColor = System.Drawing.Color.White
        Me.PTH1.Location = New System.Drawing.Point(198, 72)
        Me.PTH1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTH1.Name = "PTH1"
        Me.PTH1.Size = New System.Drawing.Size(16, 16)
        Me.PTH1.TabIndex = 2961
        Me.PTH1.TabStop = False
        '
        'PTH5
        '
        Me.PTH5.BackColor = System.Drawing.Color.White
        Me.PTH5.Location = New System.Drawing.Point(234, 108)
        Me.PTH5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTH5.Name = "PTH5"
        Me.PTH5.Size = New System.Drawing.Size(16, 16)
        Me.PTH5.TabIndex = 2965
        Me.PTH5.TabStop = False
        '
        'PTH2
        '
        Me.PTH2.BackColor = System.Drawing.Color.White
        Me.PTH2.Location = New System.Drawing.Point(216, 66)
        Me.PTH2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTH2.Name = "PTH2"
        Me.PTH2.Size = New System.Drawing.Size(16, 16)
        Me.PTH2.TabIndex = 2962
        Me.PTH2.TabStop = False
        '
        'PTH7
        '
        Me.PTH7.BackColor = System.Drawing.Color.White
        Me.PTH7.Location = New System.Drawing.Point(198, 108)
        Me.PTH7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTH7.Name = "PTH7"
        Me.PTH7.Size = New System.Drawing.Size(16, 16)
        Me.PTH7.TabIndex = 2967
        Me.PTH7.TabStop = False
        '
        'PTH8
        '
        Me.PTH8.BackColor = System.Drawing.Color.White
        Me.PTH8.Location = New System.Drawing.Point(186, 90)
        Me.PTH8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTH8.Name = "PTH8"
        Me.PTH8.Size = New System.Drawing.Size(16, 16)
        Me.PTH8.TabIndex = 2960
        Me.PTH8.TabStop = False
        '
        'PTH3
        '
        Me.PTH3.BackColor = System.Drawing.Color.White
        Me.PTH3.Location = New System.Drawing.Point(234, 72)
        Me.PTH3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTH3.Name = "PTH3"
        Me.PTH3.Size = New System.Drawing.Size(16, 16)
        Me.PTH3.TabIndex = 2963
        Me.PTH3.TabStop = False
        '
        'PTH6
        '
        Me.PTH6.BackColor = System.Drawing.Color.White
        Me.PTH6.Location = New System.Drawing.Point(216, 114)
        Me.PTH6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTH6.Name = "PTH6"
        Me.PTH6.Size = New System.Drawing.Size(16, 16)
        Me.PTH6.TabIndex = 2966
        Me.PTH6.TabStop = False
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.White
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(174, 162)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(72, 16)
        Me.Label31.TabIndex = 2972
        Me.Label31.Text = "Brightness:"
        Me.Label31.Visible = False
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.White
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(174, 138)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(72, 16)
        Me.Label32.TabIndex = 2970
        Me.Label32.Text = "Angle:"
        Me.Label32.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.bClose1)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.UXBP)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.bSize)
        Me.Panel2.Controls.Add(Me.PZUB)
        Me.Panel2.Controls.Add(Me.UXBS)
        Me.Panel2.Controls.Add(Me.TXCS)
        Me.Panel2.Controls.Add(Me.UXCS)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.CHRZ)
        Me.Panel2.Controls.Add(Me.PZUA)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.TXPR)
        Me.Panel2.Controls.Add(Me.TXBS)
        Me.Panel2.Location = New System.Drawing.Point(24, 102)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(438, 214)
        Me.Panel2.TabIndex = 2976
        '
        'bClose1
        '
        Me.bClose1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose1.Location = New System.Drawing.Point(360, 186)
        Me.bClose1.Name = "bClose1"
        Me.bClose1.Size = New System.Drawing.Size(78, 24)
        Me.bClose1.TabIndex = 0
        Me.bClose1.Text = "Close"
        Me.bClose1.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(306, 114)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(36, 16)
        Me.Label20.TabIndex = 2963
        Me.Label20.Text = "%"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.White
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label46.Location = New System.Drawing.Point(252, 72)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(35, 16)
        Me.Label46.TabIndex = 2962
        Me.Label46.Text = "3000"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.White
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(174, 72)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(33, 16)
        Me.Label47.TabIndex = 2961
        Me.Label47.Text = "0"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(252, 114)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 16)
        Me.Label22.TabIndex = 2959
        Me.Label22.Text = "+100"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.White
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(174, 114)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(33, 16)
        Me.Label30.TabIndex = 2958
        Me.Label30.Text = "-100"
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.White
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label45.Location = New System.Drawing.Point(216, 114)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(30, 16)
        Me.Label45.TabIndex = 2960
        Me.Label45.Text = "0"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(252, 30)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 16)
        Me.Label17.TabIndex = 2956
        Me.Label17.Text = "3000"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(174, 30)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 16)
        Me.Label19.TabIndex = 2955
        Me.Label19.Text = "0"
        '
        'UXBP
        '
        Me.UXBP.BackColor = System.Drawing.Color.White
        Me.UXBP.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UXBP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UXBP.Location = New System.Drawing.Point(174, 132)
        Me.UXBP.Name = "UXBP"
        Me.UXBP.ScrollSet = 0!
        Me.UXBP.Size = New System.Drawing.Size(112, 16)
        Me.UXBP.TabIndex = 2954
        '
        'UXBS
        '
        Me.UXBS.BackColor = System.Drawing.Color.White
        Me.UXBS.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UXBS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UXBS.Location = New System.Drawing.Point(174, 90)
        Me.UXBS.Name = "UXBS"
        Me.UXBS.ScrollSet = 0!
        Me.UXBS.Size = New System.Drawing.Size(112, 16)
        Me.UXBS.TabIndex = 2861
        '
        'UXCS
        '
        Me.UXCS.BackColor = System.Drawing.Color.White
        Me.UXCS.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UXCS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UXCS.Location = New System.Drawing.Point(174, 48)
        Me.UXCS.Name = "UXCS"
        Me.UXCS.ScrollSet = 0!
        Me.UXCS.Size = New System.Drawing.Size(112, 16)
        Me.UXCS.TabIndex = 2860
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.bClose2)
        Me.Panel3.Controls.Add(Me.Label36)
        Me.Panel3.Controls.Add(Me.UACB)
        Me.Panel3.Controls.Add(Me.LACR)
        Me.Panel3.Controls.Add(Me.UACR)
        Me.Panel3.Controls.Add(Me.Label41)
        Me.Panel3.Controls.Add(Me.UACG)
        Me.Panel3.Controls.Add(Me.Label39)
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Controls.Add(Me.Label35)
        Me.Panel3.Controls.Add(Me.Label44)
        Me.Panel3.Controls.Add(Me.LACB)
        Me.Panel3.Controls.Add(Me.Label33)
        Me.Panel3.Controls.Add(Me.Label40)
        Me.Panel3.Controls.Add(Me.Label43)
        Me.Panel3.Controls.Add(Me.LACG)
        Me.Panel3.Controls.Add(Me.Label34)
        Me.Panel3.Controls.Add(Me.Label42)
        Me.Panel3.Controls.Add(Me.Label38)
        Me.Panel3.Location = New System.Drawing.Point(552, 72)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(438, 214)
        Me.Panel3.TabIndex = 2977
        '
        'bClose2
        '
        Me.bClose2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose2.Location = New System.Drawing.Point(360, 186)
        Me.bClose2.Name = "bClose2"
        Me.bClose2.Size = New System.Drawing.Size(78, 24)
        Me.bClose2.TabIndex = 2965
        Me.bClose2.Text = "Close"
        Me.bClose2.UseVisualStyleBackColor = True
        '
        'UACB
        '
        Me.UACB.BackColor = System.Drawing.Color.White
        Me.UACB.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UACB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UACB.Location = New System.Drawing.Point(174, 132)
        Me.UACB.Name = "UACB"
        Me.UACB.ScrollSet = 0!
        Me.UACB.Size = New System.Drawing.Size(112, 16)
        Me.UACB.TabIndex = 17
        '
        'UACR
        '
        Me.UACR.BackColor = System.Drawing.Color.White
        Me.UACR.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UACR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UACR.Location = New System.Drawing.Point(174, 48)
        Me.UACR.Name = "UACR"
        Me.UACR.ScrollSet = 0!
        Me.UACR.Size = New System.Drawing.Size(112, 16)
        Me.UACR.TabIndex = 15
        '
        'UACG
        '
        Me.UACG.BackColor = System.Drawing.Color.White
        Me.UACG.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UACG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UACG.Location = New System.Drawing.Point(174, 90)
        Me.UACG.Name = "UACG"
        Me.UACG.ScrollSet = 0!
        Me.UACG.Size = New System.Drawing.Size(112, 16)
        Me.UACG.TabIndex = 16
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.bColor1)
        Me.Panel4.Controls.Add(Me.ChkReflection)
        Me.Panel4.Controls.Add(Me.Label48)
        Me.Panel4.Controls.Add(Me.Label49)
        Me.Panel4.Controls.Add(Me.UATR)
        Me.Panel4.Controls.Add(Me.LATR)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.bClose4)
        Me.Panel4.Controls.Add(Me.Label24)
        Me.Panel4.Controls.Add(Me.UARF)
        Me.Panel4.Controls.Add(Me.Label27)
        Me.Panel4.Controls.Add(Me.UARO)
        Me.Panel4.Controls.Add(Me.LARO)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.LARF)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.Label21)
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Controls.Add(Me.Label25)
        Me.Panel4.Location = New System.Drawing.Point(462, 348)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(438, 214)
        Me.Panel4.TabIndex = 2978
        '
        'bColor1
        '
        Me.bColor1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bColor1.Location = New System.Drawing.Point(252, 186)
        Me.bColor1.Name = "bColor1"
        Me.bColor1.Size = New System.Drawing.Size(96, 24)
        Me.bColor1.TabIndex = 2978
        Me.bColor1.Text = "Select Color"
        Me.bColor1.UseVisualStyleBackColor = True
        '
        'ChkReflection
        '
        Me.ChkReflection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.ChkReflection.Location = New System.Drawing.Point(0, 186)
        Me.ChkReflection.Name = "ChkReflection"
        Me.ChkReflection.Size = New System.Drawing.Size(246, 22)
        Me.ChkReflection.TabIndex = 2977
        Me.ChkReflection.Text = "Fill with White Background"
        Me.ChkReflection.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.White
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label48.Location = New System.Drawing.Point(252, 114)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(35, 16)
        Me.Label48.TabIndex = 2970
        Me.Label48.Text = "100%"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.White
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label49.Location = New System.Drawing.Point(174, 114)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(33, 16)
        Me.Label49.TabIndex = 2969
        Me.Label49.Text = "0%"
        '
        'UATR
        '
        Me.UATR.BackColor = System.Drawing.Color.White
        Me.UATR.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UATR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UATR.Location = New System.Drawing.Point(174, 132)
        Me.UATR.Name = "UATR"
        Me.UATR.ScrollSet = 0!
        Me.UATR.Size = New System.Drawing.Size(112, 16)
        Me.UATR.TabIndex = 2967
        '
        'LATR
        '
        Me.LATR.BackColor = System.Drawing.Color.White
        Me.LATR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LATR.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LATR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LATR.Location = New System.Drawing.Point(288, 133)
        Me.LATR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LATR.MaxLength = 4
        Me.LATR.Name = "LATR"
        Me.LATR.Size = New System.Drawing.Size(36, 15)
        Me.LATR.TabIndex = 2966
        Me.LATR.Text = "0"
        Me.LATR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(78, 132)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(90, 16)
        Me.Label15.TabIndex = 2968
        Me.Label15.Text = "Transparency:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bClose4
        '
        Me.bClose4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose4.Location = New System.Drawing.Point(360, 186)
        Me.bClose4.Name = "bClose4"
        Me.bClose4.Size = New System.Drawing.Size(78, 24)
        Me.bClose4.TabIndex = 2965
        Me.bClose4.Text = "Close"
        Me.bClose4.UseVisualStyleBackColor = True
        '
        'UARF
        '
        Me.UARF.BackColor = System.Drawing.Color.White
        Me.UARF.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UARF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UARF.Location = New System.Drawing.Point(174, 90)
        Me.UARF.Name = "UARF"
        Me.UARF.ScrollSet = 0!
        Me.UARF.Size = New System.Drawing.Size(112, 16)
        Me.UARF.TabIndex = 18
        '
        'UARO
        '
        Me.UARO.BackColor = System.Drawing.Color.White
        Me.UARO.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UARO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UARO.Location = New System.Drawing.Point(174, 48)
        Me.UARO.Name = "UARO"
        Me.UARO.ScrollSet = 0!
        Me.UARO.Size = New System.Drawing.Size(112, 16)
        Me.UARO.TabIndex = 19
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Controls.Add(Me.ChkFade)
        Me.Panel5.Controls.Add(Me.bColor)
        Me.Panel5.Controls.Add(Me.PCOLOR)
        Me.Panel5.Controls.Add(Me.bClose5)
        Me.Panel5.Controls.Add(Me.PTH2)
        Me.Panel5.Controls.Add(Me.PTH4)
        Me.Panel5.Controls.Add(Me.TXRF)
        Me.Panel5.Controls.Add(Me.PTH1)
        Me.Panel5.Controls.Add(Me.Label31)
        Me.Panel5.Controls.Add(Me.TXFA)
        Me.Panel5.Controls.Add(Me.PTH7)
        Me.Panel5.Controls.Add(Me.PTH8)
        Me.Panel5.Controls.Add(Me.PTH5)
        Me.Panel5.Controls.Add(Me.Label32)
        Me.Panel5.Controls.Add(Me.PTH3)
        Me.Panel5.Controls.Add(Me.PTH6)
        Me.Panel5.Location = New System.Drawing.Point(12, 378)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(438, 214)
        Me.Panel5.TabIndex = 2979
        '
        'ChkFade
        '
        Me.ChkFade.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.ChkFade.Location = New System.Drawing.Point(0, 186)
        Me.ChkFade.Name = "ChkFade"
        Me.ChkFade.Size = New System.Drawing.Size(246, 22)
        Me.ChkFade.TabIndex = 2976
        Me.ChkFade.Text = "Fill with White Background"
        Me.ChkFade.UseVisualStyleBackColor = True
        '
        'bColor
        '
        Me.bColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bColor.Location = New System.Drawing.Point(252, 186)
        Me.bColor.Name = "bColor"
        Me.bColor.Size = New System.Drawing.Size(96, 24)
        Me.bColor.TabIndex = 2975
        Me.bColor.Text = "Select Color"
        Me.bColor.UseVisualStyleBackColor = True
        '
        'PCOLOR
        '
        Me.PCOLOR.BackColor = System.Drawing.Color.White
        Me.PCOLOR.Location = New System.Drawing.Point(294, 162)
        Me.PCOLOR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOLOR.Name = "PCOLOR"
        Me.PCOLOR.Size = New System.Drawing.Size(16, 16)
        Me.PCOLOR.TabIndex = 2974
        Me.PCOLOR.TabStop = False
        Me.PCOLOR.Visible = False
        '
        'bClose5
        '
        Me.bClose5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose5.Location = New System.Drawing.Point(360, 186)
        Me.bClose5.Name = "bClose5"
        Me.bClose5.Size = New System.Drawing.Size(78, 24)
        Me.bClose5.TabIndex = 2973
        Me.bClose5.Text = "Close"
        Me.bClose5.UseVisualStyleBackColor = True
        '
        'TXRF
        '
        Me.TXRF.BackColor = System.Drawing.Color.White
        Me.TXRF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXRF.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TXRF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXRF.Location = New System.Drawing.Point(252, 162)
        Me.TXRF.MaxLength = 4
        Me.TXRF.Name = "TXRF"
        Me.TXRF.Size = New System.Drawing.Size(30, 15)
        Me.TXRF.TabIndex = 2971
        Me.TXRF.Text = "255"
        Me.TXRF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TXRF.Visible = False
        '
        'TXFA
        '
        Me.TXFA.BackColor = System.Drawing.Color.White
        Me.TXFA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXFA.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TXFA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXFA.Location = New System.Drawing.Point(252, 138)
        Me.TXFA.MaxLength = 4
        Me.TXFA.Name = "TXFA"
        Me.TXFA.Size = New System.Drawing.Size(30, 15)
        Me.TXFA.TabIndex = 2969
        Me.TXFA.Text = "90"
        Me.TXFA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TXFA.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.bClose3)
        Me.Panel6.Controls.Add(Me.LASA)
        Me.Panel6.Controls.Add(Me.UAHU)
        Me.Panel6.Controls.Add(Me.LAHU)
        Me.Panel6.Controls.Add(Me.UABR)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.UASA)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Controls.Add(Me.Label12)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.LABR)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Location = New System.Drawing.Point(918, 354)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(438, 214)
        Me.Panel6.TabIndex = 2980
        '
        'bClose3
        '
        Me.bClose3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose3.Location = New System.Drawing.Point(360, 186)
        Me.bClose3.Name = "bClose3"
        Me.bClose3.Size = New System.Drawing.Size(78, 24)
        Me.bClose3.TabIndex = 2965
        Me.bClose3.Text = "Close"
        Me.bClose3.UseVisualStyleBackColor = True
        '
        'UAHU
        '
        Me.UAHU.BackColor = System.Drawing.Color.White
        Me.UAHU.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UAHU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UAHU.Location = New System.Drawing.Point(174, 48)
        Me.UAHU.Name = "UAHU"
        Me.UAHU.ScrollSet = 0!
        Me.UAHU.Size = New System.Drawing.Size(112, 16)
        Me.UAHU.TabIndex = 12
        '
        'UABR
        '
        Me.UABR.BackColor = System.Drawing.Color.White
        Me.UABR.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UABR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UABR.Location = New System.Drawing.Point(174, 132)
        Me.UABR.Name = "UABR"
        Me.UABR.ScrollSet = 0!
        Me.UABR.Size = New System.Drawing.Size(112, 16)
        Me.UABR.TabIndex = 14
        '
        'UASA
        '
        Me.UASA.BackColor = System.Drawing.Color.White
        Me.UASA.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UASA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UASA.Location = New System.Drawing.Point(174, 90)
        Me.UASA.Name = "UASA"
        Me.UASA.ScrollSet = 0!
        Me.UASA.Size = New System.Drawing.Size(112, 16)
        Me.UASA.TabIndex = 13
        '
        'TB01
        '
        Me.TB01.BackColor = System.Drawing.Color.White
        Me.TB01.Location = New System.Drawing.Point(18, 72)
        Me.TB01.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TB01.Name = "TB01"
        Me.TB01.Size = New System.Drawing.Size(90, 30)
        Me.TB01.TabIndex = 2954
        Me.TB01.TabStop = False
        '
        'TB02
        '
        Me.TB02.BackColor = System.Drawing.Color.White
        Me.TB02.Location = New System.Drawing.Point(108, 72)
        Me.TB02.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TB02.Name = "TB02"
        Me.TB02.Size = New System.Drawing.Size(90, 30)
        Me.TB02.TabIndex = 2982
        Me.TB02.TabStop = False
        '
        'TB03
        '
        Me.TB03.BackColor = System.Drawing.Color.White
        Me.TB03.Location = New System.Drawing.Point(198, 72)
        Me.TB03.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TB03.Name = "TB03"
        Me.TB03.Size = New System.Drawing.Size(90, 30)
        Me.TB03.TabIndex = 2983
        Me.TB03.TabStop = False
        '
        'TB04
        '
        Me.TB04.BackColor = System.Drawing.Color.White
        Me.TB04.Location = New System.Drawing.Point(288, 72)
        Me.TB04.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TB04.Name = "TB04"
        Me.TB04.Size = New System.Drawing.Size(90, 30)
        Me.TB04.TabIndex = 2984
        Me.TB04.TabStop = False
        '
        'TB05
        '
        Me.TB05.BackColor = System.Drawing.Color.White
        Me.TB05.Location = New System.Drawing.Point(378, 72)
        Me.TB05.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TB05.Name = "TB05"
        Me.TB05.Size = New System.Drawing.Size(90, 30)
        Me.TB05.TabIndex = 2985
        Me.TB05.TabStop = False
        '
        'IMGP
        '
        Me.IMGP.BackColor = System.Drawing.Color.White
        Me.IMGP.Location = New System.Drawing.Point(1002, 72)
        Me.IMGP.Name = "IMGP"
        Me.IMGP.Size = New System.Drawing.Size(30, 30)
        Me.IMGP.TabIndex = 0
        Me.IMGP.TabStop = False
        Me.IMGP.Visible = False
        '
        'TmCheck
        '
        '
        'frmImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(490, 336)
        Me.Controls.Add(Me.IMGP)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.MSIM)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.TB01)
        Me.Controls.Add(Me.TB05)
        Me.Controls.Add(Me.TB02)
        Me.Controls.Add(Me.TB03)
        Me.Controls.Add(Me.TB04)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MSIM
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(490, 336)
        Me.Name = "frmImage"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Edit Image"
        CType(Me.PZUB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PZUA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MSIM.ResumeLayout(False)
        Me.MSIM.PerformLayout()
        CType(Me.PTH4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTH1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTH5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTH2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTH7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTH8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTH3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTH6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PCOLOR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.TB01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IMGP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
