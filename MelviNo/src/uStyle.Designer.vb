Partial Class uStyle
    Inherits System.Windows.Forms.UserControl

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TmFocus = New System.Windows.Forms.Timer(Me.components)
        Me.TmScroll = New System.Windows.Forms.Timer(Me.components)
        Me.PAEN = New System.Windows.Forms.Panel()
        Me.pVariant = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PTEM = New System.Windows.Forms.PictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.MSNU = New System.Windows.Forms.MenuStrip()
        Me.MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LettersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH13ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH14ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SH15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH16ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH17ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.SH18ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH19ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH20ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SmokeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH21ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH22ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH23ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.SH24ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH25ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.SH26ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.SH27ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH28ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.SH29ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH30ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AirbrushToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH36ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH37ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH38ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CartoonArtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH32ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.SH33ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH34ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.SH35ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkinColorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH39ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH40ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH41ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH42ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FabricPatternToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH44ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH45ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH46ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH01ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SH02ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH31ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH03ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH04ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SH05ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH06ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SH10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.SH07ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH47ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH08ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SH43ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SH09ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoneTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextureSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.CircleTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SquareTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StripeTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.HeartTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StarTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextureFromImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseSheetsForTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeepShapeStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeepPenSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ColorAllLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloneSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.StyleViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowTwinColorboxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearTheListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenStyleFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FadeDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenCloneDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlockTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PSCL = New System.Windows.Forms.PictureBox()
        Me.PSLF = New System.Windows.Forms.PictureBox()
        Me.PSLA = New System.Windows.Forms.PictureBox()
        Me.PSLC = New System.Windows.Forms.PictureBox()
        Me.TransparentBackgroundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.PAEN.SuspendLayout()
        CType(Me.pVariant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MSNU.SuspendLayout()
        CType(Me.PSCL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PAEN
        '
        Me.PAEN.BackColor = System.Drawing.Color.White
        Me.PAEN.Controls.Add(Me.pVariant)
        Me.PAEN.Controls.Add(Me.Label1)
        Me.PAEN.Controls.Add(Me.PTEM)
        Me.PAEN.Controls.Add(Me.Label14)
        Me.PAEN.Location = New System.Drawing.Point(6, 30)
        Me.PAEN.Name = "PAEN"
        Me.PAEN.Size = New System.Drawing.Size(564, 240)
        Me.PAEN.TabIndex = 2749
        '
        'pVariant
        '
        Me.pVariant.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pVariant.BackColor = System.Drawing.Color.White
        Me.pVariant.Location = New System.Drawing.Point(240, 114)
        Me.pVariant.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pVariant.Name = "pVariant"
        Me.pVariant.Size = New System.Drawing.Size(40, 56)
        Me.pVariant.TabIndex = 2762
        Me.pVariant.TabStop = False
        Me.pVariant.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(240, 186)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 2761
        Me.Label1.Text = "Index"
        Me.Label1.Visible = False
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
        'Label14
        '
        Me.Label14.AutoEllipsis = True
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(240, 204)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 13)
        Me.Label14.TabIndex = 2760
        Me.Label14.Text = "Colorname"
        Me.Label14.Visible = False
        '
        'MSNU
        '
        Me.MSNU.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.MSNU.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuToolStripMenuItem, Me.TextureToolStripMenuItem, Me.OptionsToolStripMenuItem})
        Me.MSNU.Location = New System.Drawing.Point(0, 0)
        Me.MSNU.Name = "MSNU"
        Me.MSNU.Size = New System.Drawing.Size(604, 24)
        Me.MSNU.TabIndex = 2757
        Me.MSNU.Text = "MenuStrip1"
        '
        'MenuToolStripMenuItem
        '
        Me.MenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LettersToolStripMenuItem, Me.SmokeToolStripMenuItem, Me.AirbrushToolStripMenuItem, Me.CartoonArtToolStripMenuItem, Me.SkinColorsToolStripMenuItem, Me.FabricPatternToolStripMenuItem, Me.SH01ToolStripMenuItem, Me.ToolStripMenuItem1, Me.SH02ToolStripMenuItem, Me.SH31ToolStripMenuItem, Me.SH03ToolStripMenuItem, Me.SH04ToolStripMenuItem, Me.ToolStripMenuItem2, Me.SH05ToolStripMenuItem, Me.SH06ToolStripMenuItem, Me.ToolStripMenuItem3, Me.SH10ToolStripMenuItem, Me.SH11ToolStripMenuItem, Me.ToolStripMenuItem9, Me.SH07ToolStripMenuItem, Me.SH47ToolStripMenuItem, Me.SH08ToolStripMenuItem, Me.SH43ToolStripMenuItem, Me.ToolStripMenuItem4, Me.SH09ToolStripMenuItem})
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.MenuToolStripMenuItem.Text = "Group"
        '
        'LettersToolStripMenuItem
        '
        Me.LettersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SH12ToolStripMenuItem, Me.SH13ToolStripMenuItem, Me.SH14ToolStripMenuItem, Me.ToolStripMenuItem8, Me.SH15ToolStripMenuItem, Me.SH16ToolStripMenuItem, Me.SH17ToolStripMenuItem, Me.ToolStripMenuItem10, Me.SH18ToolStripMenuItem, Me.SH19ToolStripMenuItem, Me.SH20ToolStripMenuItem})
        Me.LettersToolStripMenuItem.Name = "LettersToolStripMenuItem"
        Me.LettersToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.LettersToolStripMenuItem.Text = "Letter Style"
        '
        'SH12ToolStripMenuItem
        '
        Me.SH12ToolStripMenuItem.Name = "SH12ToolStripMenuItem"
        Me.SH12ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SH12ToolStripMenuItem.Text = "Edge and Solid"
        '
        'SH13ToolStripMenuItem
        '
        Me.SH13ToolStripMenuItem.Name = "SH13ToolStripMenuItem"
        Me.SH13ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SH13ToolStripMenuItem.Text = "Edge and Fade"
        '
        'SH14ToolStripMenuItem
        '
        Me.SH14ToolStripMenuItem.Name = "SH14ToolStripMenuItem"
        Me.SH14ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SH14ToolStripMenuItem.Text = "Edge and Blend"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(169, 6)
        '
        'SH15ToolStripMenuItem
        '
        Me.SH15ToolStripMenuItem.Name = "SH15ToolStripMenuItem"
        Me.SH15ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SH15ToolStripMenuItem.Text = "Shadow and Solid"
        '
        'SH16ToolStripMenuItem
        '
        Me.SH16ToolStripMenuItem.Name = "SH16ToolStripMenuItem"
        Me.SH16ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SH16ToolStripMenuItem.Text = "Shadow and Fade"
        '
        'SH17ToolStripMenuItem
        '
        Me.SH17ToolStripMenuItem.Name = "SH17ToolStripMenuItem"
        Me.SH17ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SH17ToolStripMenuItem.Text = "Shadow and Blend"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(169, 6)
        '
        'SH18ToolStripMenuItem
        '
        Me.SH18ToolStripMenuItem.Name = "SH18ToolStripMenuItem"
        Me.SH18ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SH18ToolStripMenuItem.Text = "Levana and Solid"
        '
        'SH19ToolStripMenuItem
        '
        Me.SH19ToolStripMenuItem.Name = "SH19ToolStripMenuItem"
        Me.SH19ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SH19ToolStripMenuItem.Text = "Levana and Light"
        '
        'SH20ToolStripMenuItem
        '
        Me.SH20ToolStripMenuItem.Name = "SH20ToolStripMenuItem"
        Me.SH20ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SH20ToolStripMenuItem.Text = "Levana and Soft"
        '
        'SmokeToolStripMenuItem
        '
        Me.SmokeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SH21ToolStripMenuItem, Me.SH22ToolStripMenuItem, Me.SH23ToolStripMenuItem, Me.ToolStripMenuItem11, Me.SH24ToolStripMenuItem, Me.SH25ToolStripMenuItem, Me.ToolStripMenuItem12, Me.SH26ToolStripMenuItem, Me.ToolStripMenuItem13, Me.SH27ToolStripMenuItem, Me.SH28ToolStripMenuItem, Me.ToolStripMenuItem14, Me.SH29ToolStripMenuItem, Me.SH30ToolStripMenuItem})
        Me.SmokeToolStripMenuItem.Name = "SmokeToolStripMenuItem"
        Me.SmokeToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SmokeToolStripMenuItem.Text = "Architect Style"
        '
        'SH21ToolStripMenuItem
        '
        Me.SH21ToolStripMenuItem.Name = "SH21ToolStripMenuItem"
        Me.SH21ToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SH21ToolStripMenuItem.Text = "Deep Smoke"
        '
        'SH22ToolStripMenuItem
        '
        Me.SH22ToolStripMenuItem.Name = "SH22ToolStripMenuItem"
        Me.SH22ToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SH22ToolStripMenuItem.Text = "Sharp Glass"
        '
        'SH23ToolStripMenuItem
        '
        Me.SH23ToolStripMenuItem.Name = "SH23ToolStripMenuItem"
        Me.SH23ToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SH23ToolStripMenuItem.Text = "Smooth Glass"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(150, 6)
        '
        'SH24ToolStripMenuItem
        '
        Me.SH24ToolStripMenuItem.Name = "SH24ToolStripMenuItem"
        Me.SH24ToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SH24ToolStripMenuItem.Text = "Ligth Shadow"
        '
        'SH25ToolStripMenuItem
        '
        Me.SH25ToolStripMenuItem.Name = "SH25ToolStripMenuItem"
        Me.SH25ToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SH25ToolStripMenuItem.Text = "Soft Shadow"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(150, 6)
        '
        'SH26ToolStripMenuItem
        '
        Me.SH26ToolStripMenuItem.Name = "SH26ToolStripMenuItem"
        Me.SH26ToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SH26ToolStripMenuItem.Text = "Strong Block"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(150, 6)
        '
        'SH27ToolStripMenuItem
        '
        Me.SH27ToolStripMenuItem.Name = "SH27ToolStripMenuItem"
        Me.SH27ToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SH27ToolStripMenuItem.Text = "Solid Shakers"
        '
        'SH28ToolStripMenuItem
        '
        Me.SH28ToolStripMenuItem.Name = "SH28ToolStripMenuItem"
        Me.SH28ToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SH28ToolStripMenuItem.Text = "Light Shakers"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(150, 6)
        '
        'SH29ToolStripMenuItem
        '
        Me.SH29ToolStripMenuItem.Name = "SH29ToolStripMenuItem"
        Me.SH29ToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SH29ToolStripMenuItem.Text = "Light Waves"
        '
        'SH30ToolStripMenuItem
        '
        Me.SH30ToolStripMenuItem.Name = "SH30ToolStripMenuItem"
        Me.SH30ToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.SH30ToolStripMenuItem.Text = "Smooth Waves"
        '
        'AirbrushToolStripMenuItem
        '
        Me.AirbrushToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SH36ToolStripMenuItem, Me.SH37ToolStripMenuItem, Me.SH38ToolStripMenuItem})
        Me.AirbrushToolStripMenuItem.Name = "AirbrushToolStripMenuItem"
        Me.AirbrushToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.AirbrushToolStripMenuItem.Text = "Airbrush"
        '
        'SH36ToolStripMenuItem
        '
        Me.SH36ToolStripMenuItem.Name = "SH36ToolStripMenuItem"
        Me.SH36ToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.SH36ToolStripMenuItem.Text = "Airbrush 1"
        '
        'SH37ToolStripMenuItem
        '
        Me.SH37ToolStripMenuItem.Name = "SH37ToolStripMenuItem"
        Me.SH37ToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.SH37ToolStripMenuItem.Text = "Airbrush 2"
        '
        'SH38ToolStripMenuItem
        '
        Me.SH38ToolStripMenuItem.Name = "SH38ToolStripMenuItem"
        Me.SH38ToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.SH38ToolStripMenuItem.Text = "Airbrush 3"
        '
        'CartoonArtToolStripMenuItem
        '
        Me.CartoonArtToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SH32ToolStripMenuItem, Me.ToolStripMenuItem16, Me.SH33ToolStripMenuItem, Me.SH34ToolStripMenuItem, Me.ToolStripMenuItem17, Me.SH35ToolStripMenuItem})
        Me.CartoonArtToolStripMenuItem.Name = "CartoonArtToolStripMenuItem"
        Me.CartoonArtToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.CartoonArtToolStripMenuItem.Text = "Cartoon Art"
        '
        'SH32ToolStripMenuItem
        '
        Me.SH32ToolStripMenuItem.Name = "SH32ToolStripMenuItem"
        Me.SH32ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.SH32ToolStripMenuItem.Text = "Edge and Solid"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(153, 6)
        '
        'SH33ToolStripMenuItem
        '
        Me.SH33ToolStripMenuItem.Name = "SH33ToolStripMenuItem"
        Me.SH33ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.SH33ToolStripMenuItem.Text = "Edge and Soft"
        '
        'SH34ToolStripMenuItem
        '
        Me.SH34ToolStripMenuItem.Name = "SH34ToolStripMenuItem"
        Me.SH34ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.SH34ToolStripMenuItem.Text = "Edge and Light"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(153, 6)
        '
        'SH35ToolStripMenuItem
        '
        Me.SH35ToolStripMenuItem.Name = "SH35ToolStripMenuItem"
        Me.SH35ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.SH35ToolStripMenuItem.Text = "Edge and Blend"
        '
        'SkinColorsToolStripMenuItem
        '
        Me.SkinColorsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SH39ToolStripMenuItem, Me.SH40ToolStripMenuItem, Me.SH41ToolStripMenuItem, Me.SH42ToolStripMenuItem})
        Me.SkinColorsToolStripMenuItem.Name = "SkinColorsToolStripMenuItem"
        Me.SkinColorsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SkinColorsToolStripMenuItem.Text = "Skin Colors"
        '
        'SH39ToolStripMenuItem
        '
        Me.SH39ToolStripMenuItem.Name = "SH39ToolStripMenuItem"
        Me.SH39ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SH39ToolStripMenuItem.Text = "Solid"
        '
        'SH40ToolStripMenuItem
        '
        Me.SH40ToolStripMenuItem.Name = "SH40ToolStripMenuItem"
        Me.SH40ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SH40ToolStripMenuItem.Text = "Edge and Solid"
        '
        'SH41ToolStripMenuItem
        '
        Me.SH41ToolStripMenuItem.Name = "SH41ToolStripMenuItem"
        Me.SH41ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SH41ToolStripMenuItem.Text = "Solid and Soft"
        '
        'SH42ToolStripMenuItem
        '
        Me.SH42ToolStripMenuItem.Name = "SH42ToolStripMenuItem"
        Me.SH42ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SH42ToolStripMenuItem.Text = "Edge and Soft"
        '
        'FabricPatternToolStripMenuItem
        '
        Me.FabricPatternToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SH44ToolStripMenuItem, Me.SH45ToolStripMenuItem, Me.SH46ToolStripMenuItem})
        Me.FabricPatternToolStripMenuItem.Name = "FabricPatternToolStripMenuItem"
        Me.FabricPatternToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.FabricPatternToolStripMenuItem.Text = "Fabric Pattern"
        '
        'SH44ToolStripMenuItem
        '
        Me.SH44ToolStripMenuItem.Name = "SH44ToolStripMenuItem"
        Me.SH44ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.SH44ToolStripMenuItem.Text = "Fabric Pattern 1"
        '
        'SH45ToolStripMenuItem
        '
        Me.SH45ToolStripMenuItem.Name = "SH45ToolStripMenuItem"
        Me.SH45ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.SH45ToolStripMenuItem.Text = "Fabric Pattern 2"
        '
        'SH46ToolStripMenuItem
        '
        Me.SH46ToolStripMenuItem.Name = "SH46ToolStripMenuItem"
        Me.SH46ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.SH46ToolStripMenuItem.Text = "Fabric Pattern 3"
        '
        'SH01ToolStripMenuItem
        '
        Me.SH01ToolStripMenuItem.Name = "SH01ToolStripMenuItem"
        Me.SH01ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SH01ToolStripMenuItem.Text = "Smart Style"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(164, 6)
        '
        'SH02ToolStripMenuItem
        '
        Me.SH02ToolStripMenuItem.Name = "SH02ToolStripMenuItem"
        Me.SH02ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SH02ToolStripMenuItem.Text = "Solid Colors"
        '
        'SH31ToolStripMenuItem
        '
        Me.SH31ToolStripMenuItem.Name = "SH31ToolStripMenuItem"
        Me.SH31ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SH31ToolStripMenuItem.Text = "Solid White Edge"
        '
        'SH03ToolStripMenuItem
        '
        Me.SH03ToolStripMenuItem.Name = "SH03ToolStripMenuItem"
        Me.SH03ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SH03ToolStripMenuItem.Text = "Blend Style"
        '
        'SH04ToolStripMenuItem
        '
        Me.SH04ToolStripMenuItem.Name = "SH04ToolStripMenuItem"
        Me.SH04ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SH04ToolStripMenuItem.Text = "Shadow Style"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(164, 6)
        '
        'SH05ToolStripMenuItem
        '
        Me.SH05ToolStripMenuItem.Name = "SH05ToolStripMenuItem"
        Me.SH05ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SH05ToolStripMenuItem.Text = "Ice Style..."
        '
        'SH06ToolStripMenuItem
        '
        Me.SH06ToolStripMenuItem.Name = "SH06ToolStripMenuItem"
        Me.SH06ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SH06ToolStripMenuItem.Text = "Glass Style"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(164, 6)
        '
        'SH10ToolStripMenuItem
        '
        Me.SH10ToolStripMenuItem.Name = "SH10ToolStripMenuItem"
        Me.SH10ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SH10ToolStripMenuItem.Text = "Solid and Fade"
        '
        'SH11ToolStripMenuItem
        '
        Me.SH11ToolStripMenuItem.Name = "SH11ToolStripMenuItem"
        Me.SH11ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SH11ToolStripMenuItem.Text = "Fade and Shadow"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(164, 6)
        '
        'SH07ToolStripMenuItem
        '
        Me.SH07ToolStripMenuItem.Name = "SH07ToolStripMenuItem"
        Me.SH07ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SH07ToolStripMenuItem.Text = "Wide Edge"
        '
        'SH47ToolStripMenuItem
        '
        Me.SH47ToolStripMenuItem.Name = "SH47ToolStripMenuItem"
        Me.SH47ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SH47ToolStripMenuItem.Text = "Metal Colors"
        '
        'SH08ToolStripMenuItem
        '
        Me.SH08ToolStripMenuItem.Name = "SH08ToolStripMenuItem"
        Me.SH08ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SH08ToolStripMenuItem.Text = "Plastic Style"
        '
        'SH43ToolStripMenuItem
        '
        Me.SH43ToolStripMenuItem.Name = "SH43ToolStripMenuItem"
        Me.SH43ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SH43ToolStripMenuItem.Text = "Neon Glow"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(164, 6)
        '
        'SH09ToolStripMenuItem
        '
        Me.SH09ToolStripMenuItem.Name = "SH09ToolStripMenuItem"
        Me.SH09ToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SH09ToolStripMenuItem.Text = "My Own Style"
        '
        'TextureToolStripMenuItem
        '
        Me.TextureToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NoneTextureToolStripMenuItem, Me.TextureSettingsToolStripMenuItem, Me.ToolStripMenuItem18, Me.CircleTextureToolStripMenuItem, Me.SquareTextureToolStripMenuItem, Me.StripeTextureToolStripMenuItem, Me.ToolStripMenuItem19, Me.HeartTextureToolStripMenuItem, Me.StarTextureToolStripMenuItem, Me.ToolStripMenuItem20, Me.TextureFromImageToolStripMenuItem})
        Me.TextureToolStripMenuItem.Name = "TextureToolStripMenuItem"
        Me.TextureToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.TextureToolStripMenuItem.Text = "Texture"
        '
        'NoneTextureToolStripMenuItem
        '
        Me.NoneTextureToolStripMenuItem.Checked = True
        Me.NoneTextureToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NoneTextureToolStripMenuItem.Name = "NoneTextureToolStripMenuItem"
        Me.NoneTextureToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NoneTextureToolStripMenuItem.Text = "Disable..."
        '
        'TextureSettingsToolStripMenuItem
        '
        Me.TextureSettingsToolStripMenuItem.Name = "TextureSettingsToolStripMenuItem"
        Me.TextureSettingsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TextureSettingsToolStripMenuItem.Text = "Settings"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(149, 6)
        '
        'CircleTextureToolStripMenuItem
        '
        Me.CircleTextureToolStripMenuItem.Name = "CircleTextureToolStripMenuItem"
        Me.CircleTextureToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CircleTextureToolStripMenuItem.Text = "Circle"
        '
        'SquareTextureToolStripMenuItem
        '
        Me.SquareTextureToolStripMenuItem.Name = "SquareTextureToolStripMenuItem"
        Me.SquareTextureToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SquareTextureToolStripMenuItem.Text = "Square"
        '
        'StripeTextureToolStripMenuItem
        '
        Me.StripeTextureToolStripMenuItem.Name = "StripeTextureToolStripMenuItem"
        Me.StripeTextureToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.StripeTextureToolStripMenuItem.Text = "Stripe"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(149, 6)
        '
        'HeartTextureToolStripMenuItem
        '
        Me.HeartTextureToolStripMenuItem.Name = "HeartTextureToolStripMenuItem"
        Me.HeartTextureToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.HeartTextureToolStripMenuItem.Text = "Heart"
        '
        'StarTextureToolStripMenuItem
        '
        Me.StarTextureToolStripMenuItem.Name = "StarTextureToolStripMenuItem"
        Me.StarTextureToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.StarTextureToolStripMenuItem.Text = "Star"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(149, 6)
        '
        'TextureFromImageToolStripMenuItem
        '
        Me.TextureFromImageToolStripMenuItem.Name = "TextureFromImageToolStripMenuItem"
        Me.TextureFromImageToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TextureFromImageToolStripMenuItem.Text = "From Image"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UseSheetsForTextToolStripMenuItem, Me.KeepShapeStyleToolStripMenuItem, Me.KeepPenSizeToolStripMenuItem, Me.ToolStripMenuItem15, Me.ColorAllLinksToolStripMenuItem, Me.CloneSettingsToolStripMenuItem, Me.OpenCloneDataToolStripMenuItem, Me.ToolStripMenuItem5, Me.ShowTwinColorboxToolStripMenuItem, Me.StyleViewToolStripMenuItem, Me.ToolStripMenuItem21, Me.TransparentBackgroundToolStripMenuItem, Me.ToolStripMenuItem6, Me.ClearTheListToolStripMenuItem, Me.RemoveStyleToolStripMenuItem, Me.ToolStripMenuItem7, Me.FadeDownToolStripMenuItem, Me.OpenStyleFileToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'UseSheetsForTextToolStripMenuItem
        '
        Me.UseSheetsForTextToolStripMenuItem.Checked = True
        Me.UseSheetsForTextToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UseSheetsForTextToolStripMenuItem.Name = "UseSheetsForTextToolStripMenuItem"
        Me.UseSheetsForTextToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.UseSheetsForTextToolStripMenuItem.Text = "Use sheets for Text"
        '
        'KeepShapeStyleToolStripMenuItem
        '
        Me.KeepShapeStyleToolStripMenuItem.Name = "KeepShapeStyleToolStripMenuItem"
        Me.KeepShapeStyleToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.KeepShapeStyleToolStripMenuItem.Text = "Keep Shape Style"
        '
        'KeepPenSizeToolStripMenuItem
        '
        Me.KeepPenSizeToolStripMenuItem.Checked = True
        Me.KeepPenSizeToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.KeepPenSizeToolStripMenuItem.Name = "KeepPenSizeToolStripMenuItem"
        Me.KeepPenSizeToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.KeepPenSizeToolStripMenuItem.Text = "Keep Pen Size"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(200, 6)
        '
        'ColorAllLinksToolStripMenuItem
        '
        Me.ColorAllLinksToolStripMenuItem.Name = "ColorAllLinksToolStripMenuItem"
        Me.ColorAllLinksToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ColorAllLinksToolStripMenuItem.Text = "Clone all Links"
        '
        'CloneSettingsToolStripMenuItem
        '
        Me.CloneSettingsToolStripMenuItem.Name = "CloneSettingsToolStripMenuItem"
        Me.CloneSettingsToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.CloneSettingsToolStripMenuItem.Text = "Clone Settings"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(200, 6)
        '
        'StyleViewToolStripMenuItem
        '
        Me.StyleViewToolStripMenuItem.Name = "StyleViewToolStripMenuItem"
        Me.StyleViewToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.StyleViewToolStripMenuItem.Text = "View of Style..."
        '
        'ShowTwinColorboxToolStripMenuItem
        '
        Me.ShowTwinColorboxToolStripMenuItem.Name = "ShowTwinColorboxToolStripMenuItem"
        Me.ShowTwinColorboxToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ShowTwinColorboxToolStripMenuItem.Text = "Twin Colorbox"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(200, 6)
        '
        'RemoveStyleToolStripMenuItem
        '
        Me.RemoveStyleToolStripMenuItem.Name = "RemoveStyleToolStripMenuItem"
        Me.RemoveStyleToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.RemoveStyleToolStripMenuItem.Text = "Remove Style"
        '
        'ClearTheListToolStripMenuItem
        '
        Me.ClearTheListToolStripMenuItem.Name = "ClearTheListToolStripMenuItem"
        Me.ClearTheListToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ClearTheListToolStripMenuItem.Text = "Clear the list..."
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(200, 6)
        '
        'OpenStyleFileToolStripMenuItem
        '
        Me.OpenStyleFileToolStripMenuItem.Name = "OpenStyleFileToolStripMenuItem"
        Me.OpenStyleFileToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.OpenStyleFileToolStripMenuItem.Text = "Open Style File..."
        '
        'FadeDownToolStripMenuItem
        '
        Me.FadeDownToolStripMenuItem.Name = "FadeDownToolStripMenuItem"
        Me.FadeDownToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.FadeDownToolStripMenuItem.Text = "Fade Down Style"
        '
        'OpenCloneDataToolStripMenuItem
        '
        Me.OpenCloneDataToolStripMenuItem.Name = "OpenCloneDataToolStripMenuItem"
        Me.OpenCloneDataToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.OpenCloneDataToolStripMenuItem.Text = "Open Clone Data"
        '
        'BlockTip
        '
        Me.BlockTip.OwnerDraw = True
        '
        'PSCL
        '
        Me.PSCL.BackColor = System.Drawing.Color.White
        Me.PSCL.Location = New System.Drawing.Point(576, 90)
        Me.PSCL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSCL.Name = "PSCL"
        Me.PSCL.Size = New System.Drawing.Size(20, 20)
        Me.PSCL.TabIndex = 2759
        Me.PSCL.TabStop = False
        Me.PSCL.Visible = False
        '
        'PSLF
        '
        Me.PSLF.BackColor = System.Drawing.Color.White
        Me.PSLF.Location = New System.Drawing.Point(576, 114)
        Me.PSLF.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLF.Name = "PSLF"
        Me.PSLF.Size = New System.Drawing.Size(20, 20)
        Me.PSLF.TabIndex = 2758
        Me.PSLF.TabStop = False
        Me.PSLF.Visible = False
        '
        'PSLA
        '
        Me.PSLA.BackColor = System.Drawing.Color.White
        Me.PSLA.Location = New System.Drawing.Point(576, 36)
        Me.PSLA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLA.Name = "PSLA"
        Me.PSLA.Size = New System.Drawing.Size(20, 20)
        Me.PSLA.TabIndex = 2750
        Me.PSLA.TabStop = False
        '
        'PSLC
        '
        Me.PSLC.BackColor = System.Drawing.Color.White
        Me.PSLC.Location = New System.Drawing.Point(576, 60)
        Me.PSLC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLC.Name = "PSLC"
        Me.PSLC.Size = New System.Drawing.Size(20, 20)
        Me.PSLC.TabIndex = 2751
        Me.PSLC.TabStop = False
        '
        'TransparentBackgroundToolStripMenuItem
        '
        Me.TransparentBackgroundToolStripMenuItem.Name = "TransparentBackgroundToolStripMenuItem"
        Me.TransparentBackgroundToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.TransparentBackgroundToolStripMenuItem.Text = "Transparent Background"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(200, 6)
        '
        'uStyle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.PSCL)
        Me.Controls.Add(Me.PSLF)
        Me.Controls.Add(Me.MSNU)
        Me.Controls.Add(Me.PAEN)
        Me.Controls.Add(Me.PSLA)
        Me.Controls.Add(Me.PSLC)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "uStyle"
        Me.Size = New System.Drawing.Size(604, 285)
        Me.PAEN.ResumeLayout(False)
        CType(Me.pVariant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MSNU.ResumeLayout(False)
        Me.MSNU.PerformLayout()
        CType(Me.PSCL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
