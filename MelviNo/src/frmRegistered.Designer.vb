<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistered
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
        Me.Label32 = New System.Windows.Forms.Label()
        Me.XLIC = New System.Windows.Forms.TextBox()
        Me.XLIA = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.XLIB = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.XLID = New System.Windows.Forms.TextBox()
        Me.XLIN = New System.Windows.Forms.TextBox()
        Me.pLogo = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.bClose = New System.Windows.Forms.Button()
        Me.BlockTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.bActivate = New System.Windows.Forms.Button()
        Me.bBuy = New System.Windows.Forms.Button()
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PSCL = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMPL.SuspendLayout()
        CType(Me.PSCL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.White
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(144, 90)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(234, 16)
        Me.Label32.TabIndex = 2707
        Me.Label32.Text = "This program is licensed to:"
        '
        'XLIC
        '
        Me.XLIC.BackColor = System.Drawing.Color.White
        Me.XLIC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.XLIC.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.XLIC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.XLIC.Location = New System.Drawing.Point(252, 156)
        Me.XLIC.MaxLength = 4
        Me.XLIC.Name = "XLIC"
        Me.XLIC.Size = New System.Drawing.Size(48, 22)
        Me.XLIC.TabIndex = 4
        Me.XLIC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'XLIA
        '
        Me.XLIA.BackColor = System.Drawing.Color.White
        Me.XLIA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.XLIA.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.XLIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.XLIA.Location = New System.Drawing.Point(144, 156)
        Me.XLIA.MaxLength = 3
        Me.XLIA.Name = "XLIA"
        Me.XLIA.Size = New System.Drawing.Size(36, 22)
        Me.XLIA.TabIndex = 2
        Me.XLIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.White
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(12, 120)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(120, 22)
        Me.Label43.TabIndex = 2703
        Me.Label43.Text = "Registered to:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'XLIB
        '
        Me.XLIB.BackColor = System.Drawing.Color.White
        Me.XLIB.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.XLIB.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.XLIB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.XLIB.Location = New System.Drawing.Point(192, 156)
        Me.XLIB.MaxLength = 4
        Me.XLIB.Name = "XLIB"
        Me.XLIB.Size = New System.Drawing.Size(48, 22)
        Me.XLIB.TabIndex = 3
        Me.XLIB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.White
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label49.Location = New System.Drawing.Point(12, 156)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(120, 22)
        Me.Label49.TabIndex = 2704
        Me.Label49.Text = "License Key:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'XLID
        '
        Me.XLID.BackColor = System.Drawing.Color.White
        Me.XLID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.XLID.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.XLID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.XLID.Location = New System.Drawing.Point(312, 156)
        Me.XLID.MaxLength = 5
        Me.XLID.Name = "XLID"
        Me.XLID.Size = New System.Drawing.Size(66, 22)
        Me.XLID.TabIndex = 5
        Me.XLID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'XLIN
        '
        Me.XLIN.BackColor = System.Drawing.Color.White
        Me.XLIN.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.XLIN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.XLIN.Location = New System.Drawing.Point(144, 120)
        Me.XLIN.MaxLength = 100
        Me.XLIN.Name = "XLIN"
        Me.XLIN.Size = New System.Drawing.Size(234, 22)
        Me.XLIN.TabIndex = 1
        Me.XLIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.Label4.Size = New System.Drawing.Size(324, 36)
        Me.Label4.TabIndex = 2926
        Me.Label4.Text = "CalvaVex Creative Studio Registration..."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(334, 276)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(78, 24)
        Me.bClose.TabIndex = 0
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'BlockTip
        '
        Me.BlockTip.OwnerDraw = True
        '
        'bActivate
        '
        Me.bActivate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bActivate.Location = New System.Drawing.Point(58, 276)
        Me.bActivate.Name = "bActivate"
        Me.bActivate.Size = New System.Drawing.Size(126, 24)
        Me.bActivate.TabIndex = 7
        Me.bActivate.Text = "Activate"
        Me.bActivate.UseVisualStyleBackColor = True
        '
        'bBuy
        '
        Me.bBuy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bBuy.Location = New System.Drawing.Point(196, 276)
        Me.bBuy.Name = "bBuy"
        Me.bBuy.Size = New System.Drawing.Size(126, 24)
        Me.bBuy.TabIndex = 8
        Me.bBuy.Text = "Buy Now"
        Me.bBuy.UseVisualStyleBackColor = True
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
        'PSCL
        '
        Me.PSCL.BackColor = System.Drawing.Color.White
        Me.PSCL.Location = New System.Drawing.Point(390, 156)
        Me.PSCL.Name = "PSCL"
        Me.PSCL.Size = New System.Drawing.Size(16, 22)
        Me.PSCL.TabIndex = 2940
        Me.PSCL.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(144, 204)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(234, 48)
        Me.Label5.TabIndex = 2941
        Me.Label5.Text = "Choose a frame for the document from the drop-down list."
        '
        'frmRegistered
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 313)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.bBuy)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pLogo)
        Me.Controls.Add(Me.PSCL)
        Me.Controls.Add(Me.bActivate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.XLIN)
        Me.Controls.Add(Me.XLID)
        Me.Controls.Add(Me.XLIC)
        Me.Controls.Add(Me.XLIA)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.XLIB)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegistered"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Registered..."
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMPL.ResumeLayout(False)
        CType(Me.PSCL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents XLIC As System.Windows.Forms.TextBox
    Friend WithEvents XLIA As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents XLIB As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents XLID As System.Windows.Forms.TextBox
    Friend WithEvents XLIN As System.Windows.Forms.TextBox
    Friend WithEvents pLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents BlockTip As System.Windows.Forms.ToolTip
    Friend WithEvents bActivate As System.Windows.Forms.Button
    Friend WithEvents bBuy As System.Windows.Forms.Button
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PSCL As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
