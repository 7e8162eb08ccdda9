<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClipart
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
        Me.bAccept = New System.Windows.Forms.Button()
        Me.bClose = New System.Windows.Forms.Button()
        Me.bColor = New System.Windows.Forms.Button()
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TmFocus = New System.Windows.Forms.Timer(Me.components)
        Me.TmScroll = New System.Windows.Forms.Timer(Me.components)
        Me.PSLC = New System.Windows.Forms.PictureBox()
        Me.PSLA = New System.Windows.Forms.PictureBox()
        Me.PAEN = New System.Windows.Forms.Panel()
        Me.PTEM = New System.Windows.Forms.PictureBox()
        Me.pLogo = New System.Windows.Forms.PictureBox()
        Me.PCOL = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.COCA = New System.Windows.Forms.ComboBox()
        Me.COSI = New System.Windows.Forms.ComboBox()
        Me.CMPL.SuspendLayout()
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PAEN.SuspendLayout()
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bAccept
        '
        Me.bAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAccept.Location = New System.Drawing.Point(418, 436)
        Me.bAccept.Name = "bAccept"
        Me.bAccept.Size = New System.Drawing.Size(78, 24)
        Me.bAccept.TabIndex = 1
        Me.bAccept.Text = "Add clipart"
        Me.bAccept.UseVisualStyleBackColor = True
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(508, 436)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(78, 24)
        Me.bClose.TabIndex = 0
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'bColor
        '
        Me.bColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bColor.Location = New System.Drawing.Point(48, 436)
        Me.bColor.Name = "bColor"
        Me.bColor.Size = New System.Drawing.Size(96, 24)
        Me.bColor.TabIndex = 4
        Me.bColor.Text = "Select Color"
        Me.bColor.UseVisualStyleBackColor = True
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
        'TmFocus
        '
        '
        'TmScroll
        '
        '
        'PSLC
        '
        Me.PSLC.BackColor = System.Drawing.Color.White
        Me.PSLC.Location = New System.Drawing.Point(582, 152)
        Me.PSLC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLC.Name = "PSLC"
        Me.PSLC.Size = New System.Drawing.Size(18, 18)
        Me.PSLC.TabIndex = 2933
        Me.PSLC.TabStop = False
        '
        'PSLA
        '
        Me.PSLA.BackColor = System.Drawing.Color.White
        Me.PSLA.Location = New System.Drawing.Point(582, 134)
        Me.PSLA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLA.Name = "PSLA"
        Me.PSLA.Size = New System.Drawing.Size(18, 18)
        Me.PSLA.TabIndex = 2932
        Me.PSLA.TabStop = False
        '
        'PAEN
        '
        Me.PAEN.BackColor = System.Drawing.Color.White
        Me.PAEN.Controls.Add(Me.PTEM)
        Me.PAEN.Location = New System.Drawing.Point(12, 130)
        Me.PAEN.Name = "PAEN"
        Me.PAEN.Size = New System.Drawing.Size(565, 290)
        Me.PAEN.TabIndex = 2931
        '
        'PTEM
        '
        Me.PTEM.BackColor = System.Drawing.Color.White
        Me.PTEM.Location = New System.Drawing.Point(6, 6)
        Me.PTEM.Name = "PTEM"
        Me.PTEM.Size = New System.Drawing.Size(210, 228)
        Me.PTEM.TabIndex = 2691
        Me.PTEM.TabStop = False
        '
        'pLogo
        '
        Me.pLogo.Location = New System.Drawing.Point(12, 12)
        Me.pLogo.Name = "pLogo"
        Me.pLogo.Size = New System.Drawing.Size(64, 64)
        Me.pLogo.TabIndex = 2935
        Me.pLogo.TabStop = False
        Me.pLogo.Visible = False
        '
        'PCOL
        '
        Me.PCOL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PCOL.BackColor = System.Drawing.Color.Black
        Me.PCOL.Location = New System.Drawing.Point(18, 438)
        Me.PCOL.Name = "PCOL"
        Me.PCOL.Size = New System.Drawing.Size(20, 20)
        Me.PCOL.TabIndex = 2938
        Me.PCOL.TabStop = False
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
        Me.Label4.Size = New System.Drawing.Size(492, 36)
        Me.Label4.TabIndex = 2934
        Me.Label4.Text = "Clipart Graphics..."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.AutoEllipsis = True
        Me.Label37.BackColor = System.Drawing.Color.White
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(12, 90)
        Me.Label37.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(72, 22)
        Me.Label37.TabIndex = 2936
        Me.Label37.Text = "Category"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.AutoEllipsis = True
        Me.Label38.BackColor = System.Drawing.Color.White
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(324, 90)
        Me.Label38.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(72, 22)
        Me.Label38.TabIndex = 2937
        Me.Label38.Text = "Size"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'COCA
        '
        Me.COCA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.COCA.FormattingEnabled = True
        Me.COCA.Location = New System.Drawing.Point(96, 90)
        Me.COCA.Name = "COCA"
        Me.COCA.Size = New System.Drawing.Size(210, 21)
        Me.COCA.TabIndex = 2
        '
        'COSI
        '
        Me.COSI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.COSI.FormattingEnabled = True
        Me.COSI.Location = New System.Drawing.Point(408, 90)
        Me.COSI.Name = "COSI"
        Me.COSI.Size = New System.Drawing.Size(168, 21)
        Me.COSI.TabIndex = 3
        '
        'frmClipart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(610, 473)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.pLogo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.COCA)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.COSI)
        Me.Controls.Add(Me.PAEN)
        Me.Controls.Add(Me.PSLC)
        Me.Controls.Add(Me.PSLA)
        Me.Controls.Add(Me.PCOL)
        Me.Controls.Add(Me.bColor)
        Me.Controls.Add(Me.bAccept)
        Me.Controls.Add(Me.bClose)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClipart"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Clipart Graphics..."
        Me.CMPL.ResumeLayout(False)
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PAEN.ResumeLayout(False)
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bAccept As System.Windows.Forms.Button
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents bColor As System.Windows.Forms.Button
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TmFocus As System.Windows.Forms.Timer
    Friend WithEvents TmScroll As System.Windows.Forms.Timer
    Friend WithEvents PSLC As System.Windows.Forms.PictureBox
    Friend WithEvents PSLA As System.Windows.Forms.PictureBox
    Friend WithEvents PAEN As System.Windows.Forms.Panel
    Friend WithEvents PTEM As System.Windows.Forms.PictureBox
    Friend WithEvents pLogo As System.Windows.Forms.PictureBox
    Friend WithEvents PCOL As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents COCA As System.Windows.Forms.ComboBox
    Friend WithEvents COSI As System.Windows.Forms.ComboBox
End Class
