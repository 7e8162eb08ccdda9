<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTexture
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
        Me.bClose = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TXXC = New System.Windows.Forms.TextBox()
        Me.TXYC = New System.Windows.Forms.TextBox()
        Me.TXHC = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TXWC = New System.Windows.Forms.TextBox()
        Me.TmUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectObjectColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pLogo = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TCOA = New System.Windows.Forms.PictureBox()
        Me.UOSD = New MelviNo.uScroll()
        Me.UOSC = New MelviNo.uScroll()
        Me.UOSA = New MelviNo.uScroll()
        Me.UOSB = New MelviNo.uScroll()
        Me.CMPL.SuspendLayout()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TCOA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(323, 210)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(78, 24)
        Me.bClose.TabIndex = 0
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoEllipsis = True
        Me.Label30.BackColor = System.Drawing.Color.White
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(90, 114)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(78, 16)
        Me.Label30.TabIndex = 2933
        Me.Label30.Text = "Size"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXXC
        '
        Me.TXXC.BackColor = System.Drawing.Color.White
        Me.TXXC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXXC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXXC.Location = New System.Drawing.Point(288, 115)
        Me.TXXC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TXXC.MaxLength = 5
        Me.TXXC.Name = "TXXC"
        Me.TXXC.Size = New System.Drawing.Size(30, 13)
        Me.TXXC.TabIndex = 1
        Me.TXXC.Text = "0"
        Me.TXXC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXYC
        '
        Me.TXYC.BackColor = System.Drawing.Color.White
        Me.TXYC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXYC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXYC.Location = New System.Drawing.Point(288, 163)
        Me.TXYC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TXYC.MaxLength = 5
        Me.TXYC.Name = "TXYC"
        Me.TXYC.Size = New System.Drawing.Size(30, 13)
        Me.TXYC.TabIndex = 2
        Me.TXYC.Text = "0"
        Me.TXYC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXHC
        '
        Me.TXHC.BackColor = System.Drawing.Color.White
        Me.TXHC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXHC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXHC.Location = New System.Drawing.Point(294, 384)
        Me.TXHC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TXHC.MaxLength = 5
        Me.TXHC.Name = "TXHC"
        Me.TXHC.Size = New System.Drawing.Size(30, 13)
        Me.TXHC.TabIndex = 2932
        Me.TXHC.Text = "0"
        Me.TXHC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.AutoEllipsis = True
        Me.Label29.BackColor = System.Drawing.Color.White
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(90, 162)
        Me.Label29.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(78, 16)
        Me.Label29.TabIndex = 2934
        Me.Label29.Text = "Distance"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(36, 384)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 16)
        Me.Label2.TabIndex = 2936
        Me.Label2.Text = "H"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(36, 360)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 16)
        Me.Label1.TabIndex = 2935
        Me.Label1.Text = "W"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXWC
        '
        Me.TXWC.BackColor = System.Drawing.Color.White
        Me.TXWC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXWC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXWC.Location = New System.Drawing.Point(294, 360)
        Me.TXWC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TXWC.MaxLength = 5
        Me.TXWC.Name = "TXWC"
        Me.TXWC.Size = New System.Drawing.Size(30, 13)
        Me.TXWC.TabIndex = 2931
        Me.TXWC.Text = "0"
        Me.TXWC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TmUpdate
        '
        '
        'CMPL
        '
        Me.CMPL.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMPL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectObjectColorToolStripMenuItem, Me.ToolStripMenuItem1, Me.CopySettingsToolStripMenuItem, Me.PasteSettingsToolStripMenuItem, Me.ToolStripMenuItem2, Me.CloseToolStripMenuItem})
        Me.CMPL.Name = "CMPD"
        Me.CMPL.Size = New System.Drawing.Size(190, 104)
        '
        'SelectObjectColorToolStripMenuItem
        '
        Me.SelectObjectColorToolStripMenuItem.Name = "SelectObjectColorToolStripMenuItem"
        Me.SelectObjectColorToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.SelectObjectColorToolStripMenuItem.Text = "Select Color"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(186, 6)
        '
        'CopySettingsToolStripMenuItem
        '
        Me.CopySettingsToolStripMenuItem.Name = "CopySettingsToolStripMenuItem"
        Me.CopySettingsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopySettingsToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CopySettingsToolStripMenuItem.Text = "Copy Settings"
        '
        'PasteSettingsToolStripMenuItem
        '
        Me.PasteSettingsToolStripMenuItem.Name = "PasteSettingsToolStripMenuItem"
        Me.PasteSettingsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteSettingsToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.PasteSettingsToolStripMenuItem.Text = "Paste Settings"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(186, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(330, 384)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 16)
        Me.Label5.TabIndex = 2945
        Me.Label5.Text = "Min 3: Max: 100"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(330, 360)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 16)
        Me.Label6.TabIndex = 2944
        Me.Label6.Text = "Min 3: Max: 100"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(252, 96)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 16)
        Me.Label17.TabIndex = 2958
        Me.Label17.Text = "100"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(174, 96)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 16)
        Me.Label19.TabIndex = 2957
        Me.Label19.Text = "0"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(252, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 16)
        Me.Label3.TabIndex = 2960
        Me.Label3.Text = "100"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(174, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 16)
        Me.Label4.TabIndex = 2959
        Me.Label4.Text = "0"
        '
        'pLogo
        '
        Me.pLogo.Location = New System.Drawing.Point(12, 12)
        Me.pLogo.Name = "pLogo"
        Me.pLogo.Size = New System.Drawing.Size(64, 64)
        Me.pLogo.TabIndex = 2962
        Me.pLogo.TabStop = False
        Me.pLogo.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoEllipsis = True
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(90, 24)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(324, 36)
        Me.Label7.TabIndex = 2961
        Me.Label7.Text = "Change the pattern object to a texture..."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TCOA
        '
        Me.TCOA.BackColor = System.Drawing.Color.White
        Me.TCOA.ContextMenuStrip = Me.CMPL
        Me.TCOA.Location = New System.Drawing.Point(330, 138)
        Me.TCOA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TCOA.Name = "TCOA"
        Me.TCOA.Size = New System.Drawing.Size(21, 21)
        Me.TCOA.TabIndex = 2970
        Me.TCOA.TabStop = False
        '
        'UOSD
        '
        Me.UOSD.BackColor = System.Drawing.Color.White
        Me.UOSD.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UOSD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UOSD.Location = New System.Drawing.Point(180, 384)
        Me.UOSD.Name = "UOSD"
        Me.UOSD.ScrollSet = 0!
        Me.UOSD.Size = New System.Drawing.Size(112, 16)
        Me.UOSD.TabIndex = 2938
        '
        'UOSC
        '
        Me.UOSC.BackColor = System.Drawing.Color.White
        Me.UOSC.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UOSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UOSC.Location = New System.Drawing.Point(180, 360)
        Me.UOSC.Name = "UOSC"
        Me.UOSC.ScrollSet = 0!
        Me.UOSC.Size = New System.Drawing.Size(112, 16)
        Me.UOSC.TabIndex = 2937
        '
        'UOSA
        '
        Me.UOSA.BackColor = System.Drawing.Color.White
        Me.UOSA.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UOSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UOSA.Location = New System.Drawing.Point(174, 114)
        Me.UOSA.Name = "UOSA"
        Me.UOSA.ScrollSet = 0!
        Me.UOSA.Size = New System.Drawing.Size(112, 16)
        Me.UOSA.TabIndex = 2939
        '
        'UOSB
        '
        Me.UOSB.BackColor = System.Drawing.Color.White
        Me.UOSB.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UOSB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UOSB.Location = New System.Drawing.Point(174, 162)
        Me.UOSB.Name = "UOSB"
        Me.UOSB.ScrollSet = 0!
        Me.UOSB.Size = New System.Drawing.Size(112, 16)
        Me.UOSB.TabIndex = 2940
        '
        'frmTexture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(419, 247)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.pLogo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TCOA)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.UOSD)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.UOSC)
        Me.Controls.Add(Me.TXHC)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.UOSA)
        Me.Controls.Add(Me.TXXC)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.UOSB)
        Me.Controls.Add(Me.TXYC)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.TXWC)
        Me.DisplayHeader = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTexture"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Texture"
        Me.CMPL.ResumeLayout(False)
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TCOA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents UOSA As MelviNo.uScroll
    Friend WithEvents UOSD As MelviNo.uScroll
    Friend WithEvents UOSC As MelviNo.uScroll
    Friend WithEvents TXXC As System.Windows.Forms.TextBox
    Friend WithEvents UOSB As MelviNo.uScroll
    Friend WithEvents TXYC As System.Windows.Forms.TextBox
    Friend WithEvents TXHC As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TXWC As System.Windows.Forms.TextBox
    Friend WithEvents TmUpdate As System.Windows.Forms.Timer
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CopySettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectObjectColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TCOA As System.Windows.Forms.PictureBox
End Class
