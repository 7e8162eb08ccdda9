<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits MetroFramework.Forms.MetroForm

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.pLogo = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.bClose = New System.Windows.Forms.Button()
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ChangeLogoContextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyShortcutKeysToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.BUPIA = New System.Windows.Forms.TextBox()
        Me.BUPIB = New System.Windows.Forms.TextBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.SIHO = New System.Windows.Forms.TextBox()
        Me.SIWO = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TDPIA = New System.Windows.Forms.TextBox()
        Me.TDPIB = New System.Windows.Forms.TextBox()
        Me.LHEB = New System.Windows.Forms.TextBox()
        Me.LHEA = New System.Windows.Forms.TextBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LSSC = New System.Windows.Forms.TextBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.CHINC = New System.Windows.Forms.CheckBox()
        Me.CHINT = New System.Windows.Forms.CheckBox()
        Me.CHING = New System.Windows.Forms.CheckBox()
        Me.CHCF = New System.Windows.Forms.CheckBox()
        Me.CHSH = New System.Windows.Forms.CheckBox()
        Me.CHSI = New System.Windows.Forms.CheckBox()
        Me.CHOP = New System.Windows.Forms.CheckBox()
        Me.CHHI = New System.Windows.Forms.CheckBox()
        Me.CHUP = New System.Windows.Forms.CheckBox()
        Me.CHDA = New System.Windows.Forms.CheckBox()
        Me.CHED = New System.Windows.Forms.CheckBox()
        Me.CHAU = New System.Windows.Forms.CheckBox()
        Me.CHIR = New System.Windows.Forms.CheckBox()
        Me.bLanguages = New System.Windows.Forms.Button()
        Me.USSC = New MelviNo.uScroll()
        Me.bDefault = New System.Windows.Forms.Button()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMPL.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pLogo
        '
        Me.pLogo.Location = New System.Drawing.Point(12, 12)
        Me.pLogo.Name = "pLogo"
        Me.pLogo.Size = New System.Drawing.Size(64, 64)
        Me.pLogo.TabIndex = 2927
        Me.pLogo.TabStop = False
        Me.pLogo.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(90, 24)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(474, 36)
        Me.Label4.TabIndex = 2926
        Me.Label4.Text = "Change Settings and Options for CalvaVex Creative Studio..."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(499, 439)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(78, 24)
        Me.bClose.TabIndex = 0
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'CMPL
        '
        Me.CMPL.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMPL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeLogoContextToolStripMenuItem, Me.CopyShortcutKeysToClipboardToolStripMenuItem, Me.ToolStripMenuItem1, Me.CloseToolStripMenuItem})
        Me.CMPL.Name = "CMPD"
        Me.CMPL.Size = New System.Drawing.Size(247, 76)
        '
        'ChangeLogoContextToolStripMenuItem
        '
        Me.ChangeLogoContextToolStripMenuItem.Name = "ChangeLogoContextToolStripMenuItem"
        Me.ChangeLogoContextToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.ChangeLogoContextToolStripMenuItem.Text = "Change logo context"
        '
        'CopyShortcutKeysToClipboardToolStripMenuItem
        '
        Me.CopyShortcutKeysToClipboardToolStripMenuItem.Name = "CopyShortcutKeysToClipboardToolStripMenuItem"
        Me.CopyShortcutKeysToClipboardToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.CopyShortcutKeysToClipboardToolStripMenuItem.Text = "Copy Shortcut Keys to Clipboard"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(243, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(438, 264)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 16)
        Me.Label6.TabIndex = 2977
        Me.Label6.Text = "x"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label20
        '
        Me.Label20.AutoEllipsis = True
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(348, 264)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(54, 16)
        Me.Label20.TabIndex = 2976
        Me.Label20.Text = "px:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.AutoEllipsis = True
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(204, 282)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(18, 16)
        Me.Label19.TabIndex = 2974
        Me.Label19.Text = "y"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label34
        '
        Me.Label34.AutoEllipsis = True
        Me.Label34.BackColor = System.Drawing.Color.White
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(114, 282)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(54, 16)
        Me.Label34.TabIndex = 2973
        Me.Label34.Text = "px:   x"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.White
        Me.PictureBox17.Location = New System.Drawing.Point(90, 258)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox17.TabIndex = 2972
        Me.PictureBox17.TabStop = False
        '
        'Label35
        '
        Me.Label35.AutoEllipsis = True
        Me.Label35.BackColor = System.Drawing.Color.White
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(108, 258)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(192, 18)
        Me.Label35.TabIndex = 2971
        Me.Label35.Text = "Ruler Calibration:"
        '
        'PictureBox16
        '
        Me.PictureBox16.BackColor = System.Drawing.Color.White
        Me.PictureBox16.Location = New System.Drawing.Point(318, 216)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox16.TabIndex = 2970
        Me.PictureBox16.TabStop = False
        '
        'Label28
        '
        Me.Label28.AutoEllipsis = True
        Me.Label28.BackColor = System.Drawing.Color.White
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(342, 216)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(192, 18)
        Me.Label28.TabIndex = 2969
        Me.Label28.Text = "Save Image As:"
        '
        'Label25
        '
        Me.Label25.AutoEllipsis = True
        Me.Label25.BackColor = System.Drawing.Color.White
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(204, 216)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(18, 16)
        Me.Label25.TabIndex = 2968
        Me.Label25.Text = "y"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.AutoEllipsis = True
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(114, 216)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(54, 16)
        Me.Label26.TabIndex = 2967
        Me.Label26.Text = "px:   x"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BUPIA
        '
        Me.BUPIA.BackColor = System.Drawing.Color.White
        Me.BUPIA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BUPIA.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.BUPIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.BUPIA.Location = New System.Drawing.Point(168, 216)
        Me.BUPIA.MaxLength = 3
        Me.BUPIA.Name = "BUPIA"
        Me.BUPIA.Size = New System.Drawing.Size(36, 15)
        Me.BUPIA.TabIndex = 4
        Me.BUPIA.Text = "0"
        Me.BUPIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BUPIB
        '
        Me.BUPIB.BackColor = System.Drawing.Color.White
        Me.BUPIB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BUPIB.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.BUPIB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.BUPIB.Location = New System.Drawing.Point(222, 216)
        Me.BUPIB.MaxLength = 3
        Me.BUPIB.Name = "BUPIB"
        Me.BUPIB.Size = New System.Drawing.Size(36, 15)
        Me.BUPIB.TabIndex = 5
        Me.BUPIB.Text = "0"
        Me.BUPIB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox15
        '
        Me.PictureBox15.BackColor = System.Drawing.Color.White
        Me.PictureBox15.Location = New System.Drawing.Point(90, 192)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox15.TabIndex = 2964
        Me.PictureBox15.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoEllipsis = True
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(114, 192)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(192, 18)
        Me.Label23.TabIndex = 2963
        Me.Label23.Text = "Print Calibration:"
        '
        'Label22
        '
        Me.Label22.AutoEllipsis = True
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(438, 288)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(18, 16)
        Me.Label22.TabIndex = 2962
        Me.Label22.Text = "x"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SIHO
        '
        Me.SIHO.BackColor = System.Drawing.Color.White
        Me.SIHO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SIHO.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.SIHO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.SIHO.Location = New System.Drawing.Point(456, 264)
        Me.SIHO.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.SIHO.MaxLength = 4
        Me.SIHO.Name = "SIHO"
        Me.SIHO.Size = New System.Drawing.Size(36, 15)
        Me.SIHO.TabIndex = 17
        Me.SIHO.Text = "0"
        Me.SIHO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SIWO
        '
        Me.SIWO.BackColor = System.Drawing.Color.White
        Me.SIWO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SIWO.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.SIWO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.SIWO.Location = New System.Drawing.Point(402, 264)
        Me.SIWO.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.SIWO.MaxLength = 4
        Me.SIWO.Name = "SIWO"
        Me.SIWO.Size = New System.Drawing.Size(36, 15)
        Me.SIWO.TabIndex = 16
        Me.SIWO.Text = "0"
        Me.SIWO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoEllipsis = True
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(348, 288)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 16)
        Me.Label21.TabIndex = 2961
        Me.Label21.Text = "dpi:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TDPIA
        '
        Me.TDPIA.BackColor = System.Drawing.Color.White
        Me.TDPIA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TDPIA.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TDPIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TDPIA.Location = New System.Drawing.Point(402, 288)
        Me.TDPIA.MaxLength = 3
        Me.TDPIA.Name = "TDPIA"
        Me.TDPIA.Size = New System.Drawing.Size(36, 15)
        Me.TDPIA.TabIndex = 18
        Me.TDPIA.Text = "96"
        Me.TDPIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TDPIB
        '
        Me.TDPIB.BackColor = System.Drawing.Color.White
        Me.TDPIB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TDPIB.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TDPIB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TDPIB.Location = New System.Drawing.Point(456, 288)
        Me.TDPIB.MaxLength = 3
        Me.TDPIB.Name = "TDPIB"
        Me.TDPIB.Size = New System.Drawing.Size(36, 15)
        Me.TDPIB.TabIndex = 19
        Me.TDPIB.Text = "96"
        Me.TDPIB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LHEB
        '
        Me.LHEB.BackColor = System.Drawing.Color.White
        Me.LHEB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LHEB.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LHEB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LHEB.Location = New System.Drawing.Point(222, 282)
        Me.LHEB.MaxLength = 3
        Me.LHEB.Name = "LHEB"
        Me.LHEB.Size = New System.Drawing.Size(36, 15)
        Me.LHEB.TabIndex = 7
        Me.LHEB.Text = "0"
        Me.LHEB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LHEA
        '
        Me.LHEA.BackColor = System.Drawing.Color.White
        Me.LHEA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LHEA.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LHEA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LHEA.Location = New System.Drawing.Point(168, 282)
        Me.LHEA.MaxLength = 3
        Me.LHEA.Name = "LHEA"
        Me.LHEA.Size = New System.Drawing.Size(36, 15)
        Me.LHEA.TabIndex = 6
        Me.LHEA.Text = "0"
        Me.LHEA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox13
        '
        Me.PictureBox13.BackColor = System.Drawing.Color.White
        Me.PictureBox13.Location = New System.Drawing.Point(90, 330)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox13.TabIndex = 2954
        Me.PictureBox13.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoEllipsis = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(114, 330)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(192, 18)
        Me.Label13.TabIndex = 2953
        Me.Label13.Text = "Settings:"
        '
        'LSSC
        '
        Me.LSSC.BackColor = System.Drawing.Color.White
        Me.LSSC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LSSC.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LSSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LSSC.Location = New System.Drawing.Point(486, 174)
        Me.LSSC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LSSC.MaxLength = 3
        Me.LSSC.Name = "LSSC"
        Me.LSSC.Size = New System.Drawing.Size(30, 15)
        Me.LSSC.TabIndex = 14
        Me.LSSC.Text = "10"
        Me.LSSC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.White
        Me.PictureBox11.Location = New System.Drawing.Point(318, 90)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox11.TabIndex = 2941
        Me.PictureBox11.TabStop = False
        '
        'Label50
        '
        Me.Label50.AutoEllipsis = True
        Me.Label50.BackColor = System.Drawing.Color.White
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label50.Location = New System.Drawing.Point(342, 90)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(192, 18)
        Me.Label50.TabIndex = 2940
        Me.Label50.Text = "Selected Shape:"
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.White
        Me.PictureBox10.Location = New System.Drawing.Point(90, 90)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox10.TabIndex = 2939
        Me.PictureBox10.TabStop = False
        '
        'Label74
        '
        Me.Label74.AutoEllipsis = True
        Me.Label74.BackColor = System.Drawing.Color.White
        Me.Label74.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label74.Location = New System.Drawing.Point(114, 90)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(192, 18)
        Me.Label74.TabIndex = 2935
        Me.Label74.Text = "Printer Settings:"
        '
        'CHINC
        '
        Me.CHINC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHINC.Location = New System.Drawing.Point(120, 114)
        Me.CHINC.Name = "CHINC"
        Me.CHINC.Size = New System.Drawing.Size(192, 18)
        Me.CHINC.TabIndex = 1
        Me.CHINC.Text = "Include Canvas frame"
        Me.CHINC.UseVisualStyleBackColor = True
        '
        'CHINT
        '
        Me.CHINT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHINT.Location = New System.Drawing.Point(120, 132)
        Me.CHINT.Name = "CHINT"
        Me.CHINT.Size = New System.Drawing.Size(192, 18)
        Me.CHINT.TabIndex = 2
        Me.CHINT.Text = "Include edge templates"
        Me.CHINT.UseVisualStyleBackColor = True
        '
        'CHING
        '
        Me.CHING.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHING.Location = New System.Drawing.Point(120, 150)
        Me.CHING.Name = "CHING"
        Me.CHING.Size = New System.Drawing.Size(192, 18)
        Me.CHING.TabIndex = 3
        Me.CHING.Text = "Include Gridlines"
        Me.CHING.UseVisualStyleBackColor = True
        '
        'CHCF
        '
        Me.CHCF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHCF.Location = New System.Drawing.Point(348, 150)
        Me.CHCF.Name = "CHCF"
        Me.CHCF.Size = New System.Drawing.Size(192, 18)
        Me.CHCF.TabIndex = 13
        Me.CHCF.Text = "Show Shape Corners"
        Me.CHCF.UseVisualStyleBackColor = True
        '
        'CHSH
        '
        Me.CHSH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHSH.Location = New System.Drawing.Point(348, 132)
        Me.CHSH.Name = "CHSH"
        Me.CHSH.Size = New System.Drawing.Size(192, 18)
        Me.CHSH.TabIndex = 12
        Me.CHSH.Text = "Show Startpoint"
        Me.CHSH.UseVisualStyleBackColor = True
        '
        'CHSI
        '
        Me.CHSI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHSI.Location = New System.Drawing.Point(348, 114)
        Me.CHSI.Name = "CHSI"
        Me.CHSI.Size = New System.Drawing.Size(192, 18)
        Me.CHSI.TabIndex = 11
        Me.CHSI.Text = "Show Index"
        Me.CHSI.UseVisualStyleBackColor = True
        '
        'CHOP
        '
        Me.CHOP.Checked = True
        Me.CHOP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHOP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHOP.Location = New System.Drawing.Point(120, 390)
        Me.CHOP.Name = "CHOP"
        Me.CHOP.Size = New System.Drawing.Size(192, 18)
        Me.CHOP.TabIndex = 10
        Me.CHOP.Text = "Open in Same Window"
        Me.CHOP.UseVisualStyleBackColor = True
        '
        'CHHI
        '
        Me.CHHI.Checked = True
        Me.CHHI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHHI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHHI.Location = New System.Drawing.Point(120, 372)
        Me.CHHI.Name = "CHHI"
        Me.CHHI.Size = New System.Drawing.Size(192, 18)
        Me.CHHI.TabIndex = 9
        Me.CHHI.Text = "Show Help Interface"
        Me.CHHI.UseVisualStyleBackColor = True
        '
        'CHUP
        '
        Me.CHUP.Checked = True
        Me.CHUP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHUP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHUP.Location = New System.Drawing.Point(120, 354)
        Me.CHUP.Name = "CHUP"
        Me.CHUP.Size = New System.Drawing.Size(192, 18)
        Me.CHUP.TabIndex = 8
        Me.CHUP.Text = "Auto check for updates"
        Me.CHUP.UseVisualStyleBackColor = True
        '
        'CHDA
        '
        Me.CHDA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHDA.Location = New System.Drawing.Point(348, 390)
        Me.CHDA.Name = "CHDA"
        Me.CHDA.Size = New System.Drawing.Size(192, 18)
        Me.CHDA.TabIndex = 22
        Me.CHDA.Text = "Do not ask when I delete shapes"
        Me.CHDA.UseVisualStyleBackColor = True
        '
        'CHED
        '
        Me.CHED.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHED.Location = New System.Drawing.Point(348, 372)
        Me.CHED.Name = "CHED"
        Me.CHED.Size = New System.Drawing.Size(192, 18)
        Me.CHED.TabIndex = 21
        Me.CHED.Text = "Show Grid inside Edge"
        Me.CHED.UseVisualStyleBackColor = True
        '
        'CHAU
        '
        Me.CHAU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHAU.Location = New System.Drawing.Point(348, 354)
        Me.CHAU.Name = "CHAU"
        Me.CHAU.Size = New System.Drawing.Size(192, 18)
        Me.CHAU.TabIndex = 20
        Me.CHAU.Text = "Auto Save Project"
        Me.CHAU.UseVisualStyleBackColor = True
        '
        'CHIR
        '
        Me.CHIR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHIR.Location = New System.Drawing.Point(348, 240)
        Me.CHIR.Name = "CHIR"
        Me.CHIR.Size = New System.Drawing.Size(192, 18)
        Me.CHIR.TabIndex = 15
        Me.CHIR.Text = "Save As Transparent"
        Me.CHIR.UseVisualStyleBackColor = True
        '
        'bLanguages
        '
        Me.bLanguages.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bLanguages.Location = New System.Drawing.Point(319, 439)
        Me.bLanguages.Name = "bLanguages"
        Me.bLanguages.Size = New System.Drawing.Size(168, 24)
        Me.bLanguages.TabIndex = 23
        Me.bLanguages.Text = "Languages Select"
        Me.bLanguages.UseVisualStyleBackColor = True
        '
        'USSC
        '
        Me.USSC.BackColor = System.Drawing.Color.White
        Me.USSC.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.USSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.USSC.Location = New System.Drawing.Point(372, 174)
        Me.USSC.Name = "USSC"
        Me.USSC.ScrollSet = 0.0!
        Me.USSC.Size = New System.Drawing.Size(112, 14)
        Me.USSC.TabIndex = 2945
        '
        'bDefault
        '
        Me.bDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bDefault.Location = New System.Drawing.Point(139, 439)
        Me.bDefault.Name = "bDefault"
        Me.bDefault.Size = New System.Drawing.Size(168, 24)
        Me.bDefault.TabIndex = 2978
        Me.bDefault.Text = "Default Settings"
        Me.bDefault.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(603, 476)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.bDefault)
        Me.Controls.Add(Me.bLanguages)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.pLogo)
        Me.Controls.Add(Me.CHIR)
        Me.Controls.Add(Me.CHDA)
        Me.Controls.Add(Me.CHED)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CHAU)
        Me.Controls.Add(Me.CHOP)
        Me.Controls.Add(Me.CHHI)
        Me.Controls.Add(Me.CHUP)
        Me.Controls.Add(Me.CHCF)
        Me.Controls.Add(Me.CHSH)
        Me.Controls.Add(Me.CHSI)
        Me.Controls.Add(Me.CHING)
        Me.Controls.Add(Me.CHINT)
        Me.Controls.Add(Me.CHINC)
        Me.Controls.Add(Me.USSC)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TDPIA)
        Me.Controls.Add(Me.SIHO)
        Me.Controls.Add(Me.TDPIB)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.PictureBox16)
        Me.Controls.Add(Me.BUPIA)
        Me.Controls.Add(Me.BUPIB)
        Me.Controls.Add(Me.PictureBox15)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.LHEB)
        Me.Controls.Add(Me.LHEA)
        Me.Controls.Add(Me.LSSC)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.PictureBox13)
        Me.Controls.Add(Me.Label74)
        Me.Controls.Add(Me.SIWO)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.PictureBox11)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Options..."
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMPL.ResumeLayout(False)
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents BUPIA As System.Windows.Forms.TextBox
    Friend WithEvents BUPIB As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents SIHO As System.Windows.Forms.TextBox
    Friend WithEvents SIWO As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TDPIA As System.Windows.Forms.TextBox
    Friend WithEvents TDPIB As System.Windows.Forms.TextBox
    Friend WithEvents LHEB As System.Windows.Forms.TextBox
    Friend WithEvents LHEA As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents USSC As MelviNo.uScroll
    Friend WithEvents LSSC As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents CopyShortcutKeysToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CHINC As System.Windows.Forms.CheckBox
    Friend WithEvents CHINT As System.Windows.Forms.CheckBox
    Friend WithEvents CHING As System.Windows.Forms.CheckBox
    Friend WithEvents CHCF As System.Windows.Forms.CheckBox
    Friend WithEvents CHSH As System.Windows.Forms.CheckBox
    Friend WithEvents CHSI As System.Windows.Forms.CheckBox
    Friend WithEvents CHOP As System.Windows.Forms.CheckBox
    Friend WithEvents CHHI As System.Windows.Forms.CheckBox
    Friend WithEvents CHUP As System.Windows.Forms.CheckBox
    Friend WithEvents CHDA As System.Windows.Forms.CheckBox
    Friend WithEvents CHED As System.Windows.Forms.CheckBox
    Friend WithEvents CHAU As System.Windows.Forms.CheckBox
    Friend WithEvents CHIR As System.Windows.Forms.CheckBox
    Friend WithEvents bLanguages As System.Windows.Forms.Button
    Friend WithEvents bDefault As System.Windows.Forms.Button
    Friend WithEvents ChangeLogoContextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
End Class
