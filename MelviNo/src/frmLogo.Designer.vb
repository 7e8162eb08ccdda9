<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogo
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
        Me.pLogo = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bFont = New System.Windows.Forms.Button()
        Me.bClose = New System.Windows.Forms.Button()
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DefaultSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TXLA = New System.Windows.Forms.TextBox()
        Me.CHLI = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TXLB = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TXLC = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TXLD = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.bAccept = New System.Windows.Forms.Button()
        Me.bImage = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.COTM = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMPL.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pLogo
        '
        Me.pLogo.Location = New System.Drawing.Point(12, 12)
        Me.pLogo.Name = "pLogo"
        Me.pLogo.Size = New System.Drawing.Size(64, 64)
        Me.pLogo.TabIndex = 2926
        Me.pLogo.TabStop = False
        Me.pLogo.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(102, 332)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 22)
        Me.Label1.TabIndex = 2968
        Me.Label1.Text = "Fontname  12  pt"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bFont
        '
        Me.bFont.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bFont.Location = New System.Drawing.Point(288, 332)
        Me.bFont.Name = "bFont"
        Me.bFont.Size = New System.Drawing.Size(78, 24)
        Me.bFont.TabIndex = 8
        Me.bFont.Text = "Select..."
        Me.bFont.UseVisualStyleBackColor = True
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(468, 332)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(78, 24)
        Me.bClose.TabIndex = 0
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'CMPL
        '
        Me.CMPL.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMPL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultSettingsToolStripMenuItem, Me.CloseToolStripMenuItem})
        Me.CMPL.Name = "CMPD"
        Me.CMPL.Size = New System.Drawing.Size(167, 48)
        '
        'DefaultSettingsToolStripMenuItem
        '
        Me.DefaultSettingsToolStripMenuItem.Name = "DefaultSettingsToolStripMenuItem"
        Me.DefaultSettingsToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.DefaultSettingsToolStripMenuItem.Text = "Default Settings..."
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(102, 90)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(216, 16)
        Me.Label17.TabIndex = 2970
        Me.Label17.Text = "Head Information:"
        '
        'TXLA
        '
        Me.TXLA.BackColor = System.Drawing.Color.White
        Me.TXLA.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TXLA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXLA.Location = New System.Drawing.Point(102, 114)
        Me.TXLA.MaxLength = 500
        Me.TXLA.Name = "TXLA"
        Me.TXLA.Size = New System.Drawing.Size(216, 22)
        Me.TXLA.TabIndex = 1
        Me.TXLA.Text = "CalvaVex Creative Studio"
        '
        'CHLI
        '
        Me.CHLI.Checked = True
        Me.CHLI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHLI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHLI.Location = New System.Drawing.Point(102, 276)
        Me.CHLI.Name = "CHLI"
        Me.CHLI.Size = New System.Drawing.Size(252, 22)
        Me.CHLI.TabIndex = 7
        Me.CHLI.Text = "Show CalvaVex butterfly"
        Me.CHLI.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(330, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(216, 16)
        Me.Label2.TabIndex = 2973
        Me.Label2.Text = "Webpage Information:"
        '
        'TXLB
        '
        Me.TXLB.BackColor = System.Drawing.Color.White
        Me.TXLB.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TXLB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXLB.Location = New System.Drawing.Point(330, 114)
        Me.TXLB.MaxLength = 500
        Me.TXLB.Name = "TXLB"
        Me.TXLB.Size = New System.Drawing.Size(216, 22)
        Me.TXLB.TabIndex = 2
        Me.TXLB.Text = "www.beldanix.com"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(102, 156)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(216, 16)
        Me.Label3.TabIndex = 2975
        Me.Label3.Text = "General Information:"
        '
        'TXLC
        '
        Me.TXLC.BackColor = System.Drawing.Color.White
        Me.TXLC.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TXLC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXLC.Location = New System.Drawing.Point(102, 180)
        Me.TXLC.MaxLength = 500
        Me.TXLC.Name = "TXLC"
        Me.TXLC.Size = New System.Drawing.Size(216, 22)
        Me.TXLC.TabIndex = 3
        Me.TXLC.Text = "Design Studio"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(102, 222)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(444, 16)
        Me.Label4.TabIndex = 2977
        Me.Label4.Text = "Copyright Information:"
        '
        'TXLD
        '
        Me.TXLD.BackColor = System.Drawing.Color.White
        Me.TXLD.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TXLD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXLD.Location = New System.Drawing.Point(102, 246)
        Me.TXLD.MaxLength = 500
        Me.TXLD.Name = "TXLD"
        Me.TXLD.Size = New System.Drawing.Size(444, 22)
        Me.TXLD.TabIndex = 6
        Me.TXLD.Text = "Copyright © Nordic beldanix Software. All Rights Reserved."
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(90, 24)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(456, 36)
        Me.Label5.TabIndex = 2978
        Me.Label5.Text = "Here you can add general information on copyright. You can change the logo in tem" & _
    "plates where you see a logo context..."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bAccept
        '
        Me.bAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAccept.Location = New System.Drawing.Point(378, 332)
        Me.bAccept.Name = "bAccept"
        Me.bAccept.Size = New System.Drawing.Size(78, 24)
        Me.bAccept.TabIndex = 9
        Me.bAccept.Text = "Ok"
        Me.bAccept.UseVisualStyleBackColor = True
        '
        'bImage
        '
        Me.bImage.Location = New System.Drawing.Point(468, 180)
        Me.bImage.Name = "bImage"
        Me.bImage.Size = New System.Drawing.Size(78, 24)
        Me.bImage.TabIndex = 5
        Me.bImage.Text = "Image"
        Me.bImage.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(426, 180)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 2981
        Me.PictureBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(468, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 16)
        Me.Label6.TabIndex = 2982
        Me.Label6.Text = "32, 32px"
        '
        'COTM
        '
        Me.COTM.BackColor = System.Drawing.Color.White
        Me.COTM.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.COTM.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.COTM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.COTM.FormattingEnabled = True
        Me.COTM.Location = New System.Drawing.Point(330, 180)
        Me.COTM.Name = "COTM"
        Me.COTM.Size = New System.Drawing.Size(66, 21)
        Me.COTM.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(330, 156)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 16)
        Me.Label7.TabIndex = 2984
        Me.Label7.Text = "Template:"
        '
        'frmLogo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 369)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.bImage)
        Me.Controls.Add(Me.bAccept)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TXLD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TXLC)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXLB)
        Me.Controls.Add(Me.CHLI)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TXLA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bFont)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.pLogo)
        Me.Controls.Add(Me.COTM)
        Me.Controls.Add(Me.Label7)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogo"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Change the logo in template..."
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMPL.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bFont As System.Windows.Forms.Button
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TXLA As System.Windows.Forms.TextBox
    Friend WithEvents CHLI As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TXLB As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TXLC As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TXLD As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents bAccept As System.Windows.Forms.Button
    Friend WithEvents DefaultSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bImage As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents COTM As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
