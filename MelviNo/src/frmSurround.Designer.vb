<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSurround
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
        Me.PSUC = New System.Windows.Forms.PictureBox()
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindAllSurroundsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TmColor = New System.Windows.Forms.Timer(Me.components)
        Me.TmUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LOTB = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LOTD = New System.Windows.Forms.TextBox()
        Me.LOTA = New System.Windows.Forms.TextBox()
        Me.LOTC = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LOTE = New System.Windows.Forms.TextBox()
        Me.bReset = New System.Windows.Forms.Button()
        Me.bClose = New System.Windows.Forms.Button()
        Me.pLogo = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UOSE = New MelviNo.uScroll()
        Me.UOSB = New MelviNo.uScroll()
        Me.UOSA = New MelviNo.uScroll()
        Me.UOSD = New MelviNo.uScroll()
        Me.UOSC = New MelviNo.uScroll()
        CType(Me.PSUC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMPL.SuspendLayout()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PSUC
        '
        Me.PSUC.BackColor = System.Drawing.Color.White
        Me.PSUC.Location = New System.Drawing.Point(347, 93)
        Me.PSUC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSUC.Name = "PSUC"
        Me.PSUC.Size = New System.Drawing.Size(16, 16)
        Me.PSUC.TabIndex = 2883
        Me.PSUC.TabStop = False
        '
        'CMPL
        '
        Me.CMPL.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMPL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyColorToolStripMenuItem, Me.PasteColorToolStripMenuItem, Me.ToolStripMenuItem1, Me.FindAllSurroundsToolStripMenuItem, Me.ToolStripMenuItem3, Me.CopySettingsToolStripMenuItem, Me.PasteSettingsToolStripMenuItem, Me.ToolStripMenuItem2, Me.CloseToolStripMenuItem})
        Me.CMPL.Name = "CMPD"
        Me.CMPL.Size = New System.Drawing.Size(190, 154)
        '
        'CopyColorToolStripMenuItem
        '
        Me.CopyColorToolStripMenuItem.Name = "CopyColorToolStripMenuItem"
        Me.CopyColorToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyColorToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CopyColorToolStripMenuItem.Text = "Copy Color"
        '
        'PasteColorToolStripMenuItem
        '
        Me.PasteColorToolStripMenuItem.Name = "PasteColorToolStripMenuItem"
        Me.PasteColorToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteColorToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.PasteColorToolStripMenuItem.Text = "Paste Color"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(186, 6)
        '
        'FindAllSurroundsToolStripMenuItem
        '
        Me.FindAllSurroundsToolStripMenuItem.Name = "FindAllSurroundsToolStripMenuItem"
        Me.FindAllSurroundsToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.FindAllSurroundsToolStripMenuItem.Text = "Find all Surrounds"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(186, 6)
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
        'TmColor
        '
        '
        'TmUpdate
        '
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(113, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 16)
        Me.Label5.TabIndex = 2898
        Me.Label5.Text = "Red:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(113, 114)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.TabIndex = 2900
        Me.Label6.Text = "Green:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LOTB
        '
        Me.LOTB.BackColor = System.Drawing.Color.White
        Me.LOTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LOTB.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LOTB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LOTB.Location = New System.Drawing.Point(305, 116)
        Me.LOTB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LOTB.MaxLength = 5
        Me.LOTB.Name = "LOTB"
        Me.LOTB.Size = New System.Drawing.Size(30, 15)
        Me.LOTB.TabIndex = 3
        Me.LOTB.Text = "254"
        Me.LOTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(114, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 2896
        Me.Label3.Text = "Blue:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(114, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 2895
        Me.Label1.Text = "Alpha:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LOTD
        '
        Me.LOTD.BackColor = System.Drawing.Color.White
        Me.LOTD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LOTD.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LOTD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LOTD.Location = New System.Drawing.Point(306, 162)
        Me.LOTD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LOTD.MaxLength = 5
        Me.LOTD.Name = "LOTD"
        Me.LOTD.Size = New System.Drawing.Size(30, 15)
        Me.LOTD.TabIndex = 5
        Me.LOTD.Text = "255"
        Me.LOTD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LOTA
        '
        Me.LOTA.BackColor = System.Drawing.Color.White
        Me.LOTA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LOTA.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LOTA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LOTA.Location = New System.Drawing.Point(305, 92)
        Me.LOTA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LOTA.MaxLength = 5
        Me.LOTA.Name = "LOTA"
        Me.LOTA.Size = New System.Drawing.Size(30, 15)
        Me.LOTA.TabIndex = 2
        Me.LOTA.Text = "254"
        Me.LOTA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LOTC
        '
        Me.LOTC.BackColor = System.Drawing.Color.White
        Me.LOTC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LOTC.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LOTC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LOTC.Location = New System.Drawing.Point(306, 138)
        Me.LOTC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LOTC.MaxLength = 5
        Me.LOTC.Name = "LOTC"
        Me.LOTC.Size = New System.Drawing.Size(30, 15)
        Me.LOTC.TabIndex = 4
        Me.LOTC.Text = "254"
        Me.LOTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(114, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 2903
        Me.Label2.Text = "Width:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LOTE
        '
        Me.LOTE.BackColor = System.Drawing.Color.White
        Me.LOTE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LOTE.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LOTE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LOTE.Location = New System.Drawing.Point(306, 194)
        Me.LOTE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LOTE.MaxLength = 5
        Me.LOTE.Name = "LOTE"
        Me.LOTE.Size = New System.Drawing.Size(30, 15)
        Me.LOTE.TabIndex = 6
        Me.LOTE.Text = "6"
        Me.LOTE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bReset
        '
        Me.bReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bReset.Location = New System.Drawing.Point(228, 246)
        Me.bReset.Name = "bReset"
        Me.bReset.Size = New System.Drawing.Size(78, 24)
        Me.bReset.TabIndex = 1
        Me.bReset.Text = "Reset"
        Me.bReset.UseVisualStyleBackColor = True
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(318, 246)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(78, 24)
        Me.bClose.TabIndex = 0
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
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
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(90, 24)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(300, 36)
        Me.Label4.TabIndex = 2961
        Me.Label4.Text = "Change settings for Surround Back Edge."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UOSE
        '
        Me.UOSE.BackColor = System.Drawing.Color.White
        Me.UOSE.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UOSE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.UOSE.Location = New System.Drawing.Point(192, 192)
        Me.UOSE.Name = "UOSE"
        Me.UOSE.ScrollSet = 0!
        Me.UOSE.Size = New System.Drawing.Size(112, 16)
        Me.UOSE.TabIndex = 2902
        '
        'UOSB
        '
        Me.UOSB.BackColor = System.Drawing.Color.White
        Me.UOSB.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UOSB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.UOSB.Location = New System.Drawing.Point(191, 114)
        Me.UOSB.Name = "UOSB"
        Me.UOSB.ScrollSet = 0!
        Me.UOSB.Size = New System.Drawing.Size(112, 16)
        Me.UOSB.TabIndex = 2899
        '
        'UOSA
        '
        Me.UOSA.BackColor = System.Drawing.Color.White
        Me.UOSA.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UOSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.UOSA.Location = New System.Drawing.Point(191, 90)
        Me.UOSA.Name = "UOSA"
        Me.UOSA.ScrollSet = 0!
        Me.UOSA.Size = New System.Drawing.Size(112, 16)
        Me.UOSA.TabIndex = 2897
        '
        'UOSD
        '
        Me.UOSD.BackColor = System.Drawing.Color.White
        Me.UOSD.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UOSD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.UOSD.Location = New System.Drawing.Point(192, 160)
        Me.UOSD.Name = "UOSD"
        Me.UOSD.ScrollSet = 0!
        Me.UOSD.Size = New System.Drawing.Size(112, 16)
        Me.UOSD.TabIndex = 2894
        '
        'UOSC
        '
        Me.UOSC.BackColor = System.Drawing.Color.White
        Me.UOSC.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UOSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.UOSC.Location = New System.Drawing.Point(192, 136)
        Me.UOSC.Name = "UOSC"
        Me.UOSC.ScrollSet = 0!
        Me.UOSC.Size = New System.Drawing.Size(112, 16)
        Me.UOSC.TabIndex = 2893
        '
        'frmSurround
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 280)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.pLogo)
        Me.Controls.Add(Me.bReset)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PSUC)
        Me.Controls.Add(Me.LOTA)
        Me.Controls.Add(Me.LOTD)
        Me.Controls.Add(Me.UOSE)
        Me.Controls.Add(Me.UOSB)
        Me.Controls.Add(Me.UOSA)
        Me.Controls.Add(Me.UOSD)
        Me.Controls.Add(Me.UOSC)
        Me.Controls.Add(Me.LOTC)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LOTE)
        Me.Controls.Add(Me.LOTB)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSurround"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Add Surround Back Edge..."
        CType(Me.PSUC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMPL.ResumeLayout(False)
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PSUC As System.Windows.Forms.PictureBox
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopySettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TmColor As System.Windows.Forms.Timer
    Friend WithEvents TmUpdate As System.Windows.Forms.Timer
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents UOSB As MelviNo.uScroll
    Friend WithEvents UOSA As MelviNo.uScroll
    Friend WithEvents LOTB As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LOTD As System.Windows.Forms.TextBox
    Friend WithEvents LOTA As System.Windows.Forms.TextBox
    Friend WithEvents UOSD As MelviNo.uScroll
    Friend WithEvents UOSC As MelviNo.uScroll
    Friend WithEvents LOTC As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LOTE As System.Windows.Forms.TextBox
    Friend WithEvents UOSE As MelviNo.uScroll
    Friend WithEvents FindAllSurroundsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bReset As System.Windows.Forms.Button
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents pLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
