<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFilter
    Inherits MetroFramework.Forms.MetroForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.F1000 = New System.Windows.Forms.PictureBox()
        Me.F1010 = New System.Windows.Forms.PictureBox()
        Me.F1020 = New System.Windows.Forms.PictureBox()
        Me.LSISN = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.F1050 = New System.Windows.Forms.PictureBox()
        Me.F1040 = New System.Windows.Forms.PictureBox()
        Me.F1030 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lggg = New System.Windows.Forms.Label()
        Me.F1080 = New System.Windows.Forms.PictureBox()
        Me.F1070 = New System.Windows.Forms.PictureBox()
        Me.F1060 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.F1090 = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.F2070 = New System.Windows.Forms.PictureBox()
        Me.F2060 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.F2050 = New System.Windows.Forms.PictureBox()
        Me.F2040 = New System.Windows.Forms.PictureBox()
        Me.F2030 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.F2020 = New System.Windows.Forms.PictureBox()
        Me.F2010 = New System.Windows.Forms.PictureBox()
        Me.F2000 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.F3080 = New System.Windows.Forms.PictureBox()
        Me.F3070 = New System.Windows.Forms.PictureBox()
        Me.F3060 = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.F3050 = New System.Windows.Forms.PictureBox()
        Me.F3040 = New System.Windows.Forms.PictureBox()
        Me.F3030 = New System.Windows.Forms.PictureBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.F3020 = New System.Windows.Forms.PictureBox()
        Me.F3010 = New System.Windows.Forms.PictureBox()
        Me.F3000 = New System.Windows.Forms.PictureBox()
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bAccept = New System.Windows.Forms.Button()
        Me.bClose = New System.Windows.Forms.Button()
        CType(Me.F1000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F1010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F1020, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F1050, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F1040, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F1030, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F1080, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F1070, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F1060, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F1090, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F2070, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F2060, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F2050, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F2040, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F2030, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F2020, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F2010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F2000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F3080, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F3070, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F3060, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F3050, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F3040, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F3030, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F3020, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F3010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.F3000, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMPL.SuspendLayout()
        Me.SuspendLayout()
        '
        'F1000
        '
        Me.F1000.BackColor = System.Drawing.Color.White
        Me.F1000.Location = New System.Drawing.Point(18, 30)
        Me.F1000.Name = "F1000"
        Me.F1000.Size = New System.Drawing.Size(64, 44)
        Me.F1000.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F1000.TabIndex = 2843
        Me.F1000.TabStop = False
        '
        'F1010
        '
        Me.F1010.BackColor = System.Drawing.Color.White
        Me.F1010.Location = New System.Drawing.Point(18, 246)
        Me.F1010.Name = "F1010"
        Me.F1010.Size = New System.Drawing.Size(64, 44)
        Me.F1010.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F1010.TabIndex = 2844
        Me.F1010.TabStop = False
        '
        'F1020
        '
        Me.F1020.BackColor = System.Drawing.Color.White
        Me.F1020.Location = New System.Drawing.Point(174, 30)
        Me.F1020.Name = "F1020"
        Me.F1020.Size = New System.Drawing.Size(64, 44)
        Me.F1020.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F1020.TabIndex = 2845
        Me.F1020.TabStop = False
        '
        'LSISN
        '
        Me.LSISN.AutoEllipsis = True
        Me.LSISN.BackColor = System.Drawing.Color.White
        Me.LSISN.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.LSISN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LSISN.Location = New System.Drawing.Point(18, 78)
        Me.LSISN.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LSISN.Name = "LSISN"
        Me.LSISN.Size = New System.Drawing.Size(64, 18)
        Me.LSISN.TabIndex = 2846
        Me.LSISN.Text = "Flatten"
        Me.LSISN.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(18, 294)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 18)
        Me.Label1.TabIndex = 2847
        Me.Label1.Text = "Min Rank"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(174, 78)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 18)
        Me.Label2.TabIndex = 2848
        Me.Label2.Text = "Bevel Edges"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(96, 222)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 18)
        Me.Label4.TabIndex = 2855
        Me.Label4.Text = "Median"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(18, 366)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 18)
        Me.Label5.TabIndex = 2854
        Me.Label5.Text = "Solarize"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(96, 366)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 18)
        Me.Label6.TabIndex = 2853
        Me.Label6.Text = "Outer Glow"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'F1050
        '
        Me.F1050.BackColor = System.Drawing.Color.White
        Me.F1050.Location = New System.Drawing.Point(96, 174)
        Me.F1050.Name = "F1050"
        Me.F1050.Size = New System.Drawing.Size(64, 44)
        Me.F1050.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F1050.TabIndex = 2852
        Me.F1050.TabStop = False
        '
        'F1040
        '
        Me.F1040.BackColor = System.Drawing.Color.White
        Me.F1040.Location = New System.Drawing.Point(18, 318)
        Me.F1040.Name = "F1040"
        Me.F1040.Size = New System.Drawing.Size(64, 44)
        Me.F1040.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F1040.TabIndex = 2851
        Me.F1040.TabStop = False
        '
        'F1030
        '
        Me.F1030.BackColor = System.Drawing.Color.White
        Me.F1030.Location = New System.Drawing.Point(96, 318)
        Me.F1030.Name = "F1030"
        Me.F1030.Size = New System.Drawing.Size(64, 44)
        Me.F1030.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F1030.TabIndex = 2850
        Me.F1030.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(18, 150)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 18)
        Me.Label3.TabIndex = 2861
        Me.Label3.Text = "Randomize"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.AutoEllipsis = True
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(174, 222)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 18)
        Me.Label7.TabIndex = 2860
        Me.Label7.Text = "Shadow"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lggg
        '
        Me.lggg.AutoEllipsis = True
        Me.lggg.BackColor = System.Drawing.Color.White
        Me.lggg.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.lggg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.lggg.Location = New System.Drawing.Point(96, 78)
        Me.lggg.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lggg.Name = "lggg"
        Me.lggg.Size = New System.Drawing.Size(64, 18)
        Me.lggg.TabIndex = 2859
        Me.lggg.Text = "Bevel"
        Me.lggg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'F1080
        '
        Me.F1080.BackColor = System.Drawing.Color.White
        Me.F1080.Location = New System.Drawing.Point(18, 102)
        Me.F1080.Name = "F1080"
        Me.F1080.Size = New System.Drawing.Size(64, 44)
        Me.F1080.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F1080.TabIndex = 2858
        Me.F1080.TabStop = False
        '
        'F1070
        '
        Me.F1070.BackColor = System.Drawing.Color.White
        Me.F1070.Location = New System.Drawing.Point(174, 174)
        Me.F1070.Name = "F1070"
        Me.F1070.Size = New System.Drawing.Size(64, 44)
        Me.F1070.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F1070.TabIndex = 2857
        Me.F1070.TabStop = False
        '
        'F1060
        '
        Me.F1060.BackColor = System.Drawing.Color.White
        Me.F1060.Location = New System.Drawing.Point(96, 30)
        Me.F1060.Name = "F1060"
        Me.F1060.Size = New System.Drawing.Size(64, 44)
        Me.F1060.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F1060.TabIndex = 2856
        Me.F1060.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoEllipsis = True
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(96, 294)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 18)
        Me.Label9.TabIndex = 2863
        Me.Label9.Text = "Max Rank"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'F1090
        '
        Me.F1090.BackColor = System.Drawing.Color.White
        Me.F1090.Location = New System.Drawing.Point(96, 246)
        Me.F1090.Name = "F1090"
        Me.F1090.Size = New System.Drawing.Size(64, 44)
        Me.F1090.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F1090.TabIndex = 2862
        Me.F1090.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoEllipsis = True
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(174, 150)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 18)
        Me.Label10.TabIndex = 2881
        Me.Label10.Text = "Sobel+"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label11
        '
        Me.Label11.AutoEllipsis = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(96, 150)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 18)
        Me.Label11.TabIndex = 2880
        Me.Label11.Text = "Sobel"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'F2070
        '
        Me.F2070.BackColor = System.Drawing.Color.White
        Me.F2070.Location = New System.Drawing.Point(174, 102)
        Me.F2070.Name = "F2070"
        Me.F2070.Size = New System.Drawing.Size(64, 44)
        Me.F2070.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F2070.TabIndex = 2878
        Me.F2070.TabStop = False
        '
        'F2060
        '
        Me.F2060.BackColor = System.Drawing.Color.White
        Me.F2060.Location = New System.Drawing.Point(96, 102)
        Me.F2060.Name = "F2060"
        Me.F2060.Size = New System.Drawing.Size(64, 44)
        Me.F2060.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F2060.TabIndex = 2877
        Me.F2060.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoEllipsis = True
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(408, 150)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 18)
        Me.Label12.TabIndex = 2876
        Me.Label12.Text = "Prewitt 4x4"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.AutoEllipsis = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(330, 150)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 18)
        Me.Label13.TabIndex = 2875
        Me.Label13.Text = "Prewitt+"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label14
        '
        Me.Label14.AutoEllipsis = True
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(252, 150)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 18)
        Me.Label14.TabIndex = 2874
        Me.Label14.Text = "Prewitt 3x3"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'F2050
        '
        Me.F2050.BackColor = System.Drawing.Color.White
        Me.F2050.Location = New System.Drawing.Point(408, 102)
        Me.F2050.Name = "F2050"
        Me.F2050.Size = New System.Drawing.Size(64, 44)
        Me.F2050.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F2050.TabIndex = 2873
        Me.F2050.TabStop = False
        '
        'F2040
        '
        Me.F2040.BackColor = System.Drawing.Color.White
        Me.F2040.Location = New System.Drawing.Point(330, 102)
        Me.F2040.Name = "F2040"
        Me.F2040.Size = New System.Drawing.Size(64, 44)
        Me.F2040.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F2040.TabIndex = 2872
        Me.F2040.TabStop = False
        '
        'F2030
        '
        Me.F2030.BackColor = System.Drawing.Color.White
        Me.F2030.Location = New System.Drawing.Point(252, 102)
        Me.F2030.Name = "F2030"
        Me.F2030.Size = New System.Drawing.Size(64, 44)
        Me.F2030.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F2030.TabIndex = 2871
        Me.F2030.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoEllipsis = True
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(408, 78)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 18)
        Me.Label15.TabIndex = 2870
        Me.Label15.Text = "Edge Glow 3"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label16
        '
        Me.Label16.AutoEllipsis = True
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(330, 78)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 18)
        Me.Label16.TabIndex = 2869
        Me.Label16.Text = "Edge Glow 2"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label17
        '
        Me.Label17.AutoEllipsis = True
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(252, 78)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 18)
        Me.Label17.TabIndex = 2868
        Me.Label17.Text = "Edge Glow"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'F2020
        '
        Me.F2020.BackColor = System.Drawing.Color.White
        Me.F2020.Location = New System.Drawing.Point(408, 30)
        Me.F2020.Name = "F2020"
        Me.F2020.Size = New System.Drawing.Size(64, 44)
        Me.F2020.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F2020.TabIndex = 2867
        Me.F2020.TabStop = False
        '
        'F2010
        '
        Me.F2010.BackColor = System.Drawing.Color.White
        Me.F2010.Location = New System.Drawing.Point(330, 30)
        Me.F2010.Name = "F2010"
        Me.F2010.Size = New System.Drawing.Size(64, 44)
        Me.F2010.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F2010.TabIndex = 2866
        Me.F2010.TabStop = False
        '
        'F2000
        '
        Me.F2000.BackColor = System.Drawing.Color.White
        Me.F2000.Location = New System.Drawing.Point(252, 30)
        Me.F2000.Name = "F2000"
        Me.F2000.Size = New System.Drawing.Size(64, 44)
        Me.F2000.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F2000.TabIndex = 2865
        Me.F2000.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoEllipsis = True
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(408, 222)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 18)
        Me.Label8.TabIndex = 2900
        Me.Label8.Text = "Unsharp"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label18
        '
        Me.Label18.AutoEllipsis = True
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(252, 294)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 18)
        Me.Label18.TabIndex = 2899
        Me.Label18.Text = "Boost More"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label19
        '
        Me.Label19.AutoEllipsis = True
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(174, 294)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(64, 18)
        Me.Label19.TabIndex = 2898
        Me.Label19.Text = "Boost"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'F3080
        '
        Me.F3080.BackColor = System.Drawing.Color.White
        Me.F3080.Location = New System.Drawing.Point(408, 174)
        Me.F3080.Name = "F3080"
        Me.F3080.Size = New System.Drawing.Size(64, 44)
        Me.F3080.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F3080.TabIndex = 2897
        Me.F3080.TabStop = False
        '
        'F3070
        '
        Me.F3070.BackColor = System.Drawing.Color.White
        Me.F3070.Location = New System.Drawing.Point(252, 246)
        Me.F3070.Name = "F3070"
        Me.F3070.Size = New System.Drawing.Size(64, 44)
        Me.F3070.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F3070.TabIndex = 2896
        Me.F3070.TabStop = False
        '
        'F3060
        '
        Me.F3060.BackColor = System.Drawing.Color.White
        Me.F3060.Location = New System.Drawing.Point(174, 246)
        Me.F3060.Name = "F3060"
        Me.F3060.Size = New System.Drawing.Size(64, 44)
        Me.F3060.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F3060.TabIndex = 2895
        Me.F3060.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoEllipsis = True
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(1086, 288)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(64, 18)
        Me.Label20.TabIndex = 2894
        Me.Label20.Text = "Emboss More"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label21
        '
        Me.Label21.AutoEllipsis = True
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(18, 222)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 18)
        Me.Label21.TabIndex = 2893
        Me.Label21.Text = "Emboss"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label22
        '
        Me.Label22.AutoEllipsis = True
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(408, 294)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 18)
        Me.Label22.TabIndex = 2892
        Me.Label22.Text = "High Pass 2"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'F3050
        '
        Me.F3050.BackColor = System.Drawing.Color.White
        Me.F3050.Location = New System.Drawing.Point(1086, 240)
        Me.F3050.Name = "F3050"
        Me.F3050.Size = New System.Drawing.Size(64, 44)
        Me.F3050.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F3050.TabIndex = 2891
        Me.F3050.TabStop = False
        '
        'F3040
        '
        Me.F3040.BackColor = System.Drawing.Color.White
        Me.F3040.Location = New System.Drawing.Point(18, 174)
        Me.F3040.Name = "F3040"
        Me.F3040.Size = New System.Drawing.Size(64, 44)
        Me.F3040.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F3040.TabIndex = 2890
        Me.F3040.TabStop = False
        '
        'F3030
        '
        Me.F3030.BackColor = System.Drawing.Color.White
        Me.F3030.Location = New System.Drawing.Point(408, 246)
        Me.F3030.Name = "F3030"
        Me.F3030.Size = New System.Drawing.Size(64, 44)
        Me.F3030.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F3030.TabIndex = 2889
        Me.F3030.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoEllipsis = True
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(330, 294)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 18)
        Me.Label23.TabIndex = 2888
        Me.Label23.Text = "High Pass 1"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label24
        '
        Me.Label24.AutoEllipsis = True
        Me.Label24.BackColor = System.Drawing.Color.White
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(330, 222)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 18)
        Me.Label24.TabIndex = 2887
        Me.Label24.Text = "Blur More"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label25
        '
        Me.Label25.AutoEllipsis = True
        Me.Label25.BackColor = System.Drawing.Color.White
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(252, 222)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 18)
        Me.Label25.TabIndex = 2886
        Me.Label25.Text = "Blur"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'F3020
        '
        Me.F3020.BackColor = System.Drawing.Color.White
        Me.F3020.Location = New System.Drawing.Point(330, 246)
        Me.F3020.Name = "F3020"
        Me.F3020.Size = New System.Drawing.Size(64, 44)
        Me.F3020.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F3020.TabIndex = 2885
        Me.F3020.TabStop = False
        '
        'F3010
        '
        Me.F3010.BackColor = System.Drawing.Color.White
        Me.F3010.Location = New System.Drawing.Point(330, 174)
        Me.F3010.Name = "F3010"
        Me.F3010.Size = New System.Drawing.Size(64, 44)
        Me.F3010.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F3010.TabIndex = 2884
        Me.F3010.TabStop = False
        '
        'F3000
        '
        Me.F3000.BackColor = System.Drawing.Color.White
        Me.F3000.Location = New System.Drawing.Point(252, 174)
        Me.F3000.Name = "F3000"
        Me.F3000.Size = New System.Drawing.Size(64, 44)
        Me.F3000.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.F3000.TabIndex = 2883
        Me.F3000.TabStop = False
        '
        'CMPL
        '
        Me.CMPL.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMPL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem})
        Me.CMPL.Name = "CMPD"
        Me.CMPL.Size = New System.Drawing.Size(147, 26)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'bAccept
        '
        Me.bAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAccept.Location = New System.Drawing.Point(306, 360)
        Me.bAccept.Name = "bAccept"
        Me.bAccept.Size = New System.Drawing.Size(78, 24)
        Me.bAccept.TabIndex = 1
        Me.bAccept.Text = "Ok"
        Me.bAccept.UseVisualStyleBackColor = True
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(396, 360)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(78, 24)
        Me.bClose.TabIndex = 0
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'frmFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 399)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.bAccept)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.F1000)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.F1020)
        Me.Controls.Add(Me.LSISN)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.F3070)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.F3050)
        Me.Controls.Add(Me.F3080)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.F1030)
        Me.Controls.Add(Me.F2020)
        Me.Controls.Add(Me.F1040)
        Me.Controls.Add(Me.F3030)
        Me.Controls.Add(Me.F3060)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.F3020)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.F3010)
        Me.Controls.Add(Me.F1080)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.F2070)
        Me.Controls.Add(Me.F2000)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.F3040)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.F2060)
        Me.Controls.Add(Me.F2050)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.F2040)
        Me.Controls.Add(Me.F3000)
        Me.Controls.Add(Me.F2030)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.F1010)
        Me.Controls.Add(Me.F2010)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.F1090)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lggg)
        Me.Controls.Add(Me.F1070)
        Me.Controls.Add(Me.F1060)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.F1050)
        Me.Controls.Add(Me.Label1)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFilter"
        Me.Opacity = 0.0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Photofiltre"
        CType(Me.F1000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F1010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F1020, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F1050, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F1040, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F1030, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F1080, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F1070, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F1060, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F1090, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F2070, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F2060, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F2050, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F2040, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F2030, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F2020, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F2010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F2000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F3080, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F3070, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F3060, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F3050, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F3040, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F3030, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F3020, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F3010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.F3000, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMPL.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents F1000 As PictureBox
    Friend WithEvents F1010 As PictureBox
    Friend WithEvents F1020 As PictureBox
    Friend WithEvents LSISN As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents F1050 As PictureBox
    Friend WithEvents F1040 As PictureBox
    Friend WithEvents F1030 As PictureBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents lggg As Label
    Friend WithEvents F1080 As PictureBox
    Friend WithEvents F1070 As PictureBox
    Friend WithEvents F1060 As PictureBox
    Friend WithEvents Label9 As Label
    Friend WithEvents F1090 As PictureBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents F2070 As PictureBox
    Friend WithEvents F2060 As PictureBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents F2050 As PictureBox
    Friend WithEvents F2040 As PictureBox
    Friend WithEvents F2030 As PictureBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents F2020 As PictureBox
    Friend WithEvents F2010 As PictureBox
    Friend WithEvents F2000 As PictureBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents F3080 As PictureBox
    Friend WithEvents F3070 As PictureBox
    Friend WithEvents F3060 As PictureBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents F3050 As PictureBox
    Friend WithEvents F3040 As PictureBox
    Friend WithEvents F3030 As PictureBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents F3020 As PictureBox
    Friend WithEvents F3010 As PictureBox
    Friend WithEvents F3000 As PictureBox
    Friend WithEvents CMPL As ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents bAccept As Button
    Friend WithEvents bClose As Button
End Class
