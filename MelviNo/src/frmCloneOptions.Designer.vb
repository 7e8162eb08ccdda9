<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClone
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
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bReset = New System.Windows.Forms.Button()
        Me.bClose = New System.Windows.Forms.Button()
        Me.pLogo = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UCCCA = New System.Windows.Forms.CheckBox()
        Me.UCCCB = New System.Windows.Forms.CheckBox()
        Me.UCCCC = New System.Windows.Forms.CheckBox()
        Me.UCCCJ = New System.Windows.Forms.CheckBox()
        Me.UCCCI = New System.Windows.Forms.CheckBox()
        Me.UCCCH = New System.Windows.Forms.CheckBox()
        Me.UCCCG = New System.Windows.Forms.CheckBox()
        Me.UCCCM = New System.Windows.Forms.CheckBox()
        Me.UCCCF = New System.Windows.Forms.CheckBox()
        Me.UCCCE = New System.Windows.Forms.CheckBox()
        Me.UCCCD = New System.Windows.Forms.CheckBox()
        Me.UCCCN = New System.Windows.Forms.CheckBox()
        Me.UCCCK = New System.Windows.Forms.CheckBox()
        Me.UCCCL = New System.Windows.Forms.CheckBox()
        Me.CMPL.SuspendLayout()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CMPL
        '
        Me.CMPL.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMPL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopySettingsToolStripMenuItem, Me.PasteSettingsToolStripMenuItem, Me.ToolStripMenuItem1, Me.CloseToolStripMenuItem})
        Me.CMPL.Name = "CMPD"
        Me.CMPL.Size = New System.Drawing.Size(199, 76)
        '
        'CopySettingsToolStripMenuItem
        '
        Me.CopySettingsToolStripMenuItem.Name = "CopySettingsToolStripMenuItem"
        Me.CopySettingsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopySettingsToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.CopySettingsToolStripMenuItem.Text = "Copy Settings..."
        '
        'PasteSettingsToolStripMenuItem
        '
        Me.PasteSettingsToolStripMenuItem.Name = "PasteSettingsToolStripMenuItem"
        Me.PasteSettingsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteSettingsToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.PasteSettingsToolStripMenuItem.Text = "Paste Settings"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(195, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'bReset
        '
        Me.bReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bReset.Location = New System.Drawing.Point(417, 249)
        Me.bReset.Name = "bReset"
        Me.bReset.Size = New System.Drawing.Size(78, 24)
        Me.bReset.TabIndex = 1
        Me.bReset.Text = "Reset"
        Me.bReset.UseVisualStyleBackColor = True
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(507, 249)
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
        Me.pLogo.TabIndex = 2934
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
        Me.Label4.Size = New System.Drawing.Size(498, 36)
        Me.Label4.TabIndex = 2933
        Me.Label4.Text = "Change clone color management settings."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UCCCA
        '
        Me.UCCCA.Checked = True
        Me.UCCCA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCCCA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UCCCA.Location = New System.Drawing.Point(90, 102)
        Me.UCCCA.Name = "UCCCA"
        Me.UCCCA.Size = New System.Drawing.Size(156, 18)
        Me.UCCCA.TabIndex = 2
        Me.UCCCA.Text = "Shape Fill Color"
        Me.UCCCA.UseVisualStyleBackColor = True
        '
        'UCCCB
        '
        Me.UCCCB.Checked = True
        Me.UCCCB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCCCB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UCCCB.Location = New System.Drawing.Point(90, 120)
        Me.UCCCB.Name = "UCCCB"
        Me.UCCCB.Size = New System.Drawing.Size(156, 18)
        Me.UCCCB.TabIndex = 3
        Me.UCCCB.Text = "Shape Fade Color"
        Me.UCCCB.UseVisualStyleBackColor = True
        '
        'UCCCC
        '
        Me.UCCCC.Checked = True
        Me.UCCCC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCCCC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UCCCC.Location = New System.Drawing.Point(90, 138)
        Me.UCCCC.Name = "UCCCC"
        Me.UCCCC.Size = New System.Drawing.Size(156, 18)
        Me.UCCCC.TabIndex = 4
        Me.UCCCC.Text = "Shape Edge Color"
        Me.UCCCC.UseVisualStyleBackColor = True
        '
        'UCCCJ
        '
        Me.UCCCJ.Checked = True
        Me.UCCCJ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCCCJ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UCCCJ.Location = New System.Drawing.Point(90, 210)
        Me.UCCCJ.Name = "UCCCJ"
        Me.UCCCJ.Size = New System.Drawing.Size(156, 18)
        Me.UCCCJ.TabIndex = 7
        Me.UCCCJ.Text = "Shape Blend Effect"
        Me.UCCCJ.UseVisualStyleBackColor = True
        '
        'UCCCI
        '
        Me.UCCCI.Checked = True
        Me.UCCCI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCCCI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UCCCI.Location = New System.Drawing.Point(90, 192)
        Me.UCCCI.Name = "UCCCI"
        Me.UCCCI.Size = New System.Drawing.Size(156, 18)
        Me.UCCCI.TabIndex = 6
        Me.UCCCI.Text = "Shape Blend Effect"
        Me.UCCCI.UseVisualStyleBackColor = True
        '
        'UCCCH
        '
        Me.UCCCH.Checked = True
        Me.UCCCH.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCCCH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UCCCH.Location = New System.Drawing.Point(90, 174)
        Me.UCCCH.Name = "UCCCH"
        Me.UCCCH.Size = New System.Drawing.Size(156, 18)
        Me.UCCCH.TabIndex = 5
        Me.UCCCH.Text = "Shape Blend Effect"
        Me.UCCCH.UseVisualStyleBackColor = True
        '
        'UCCCG
        '
        Me.UCCCG.Checked = True
        Me.UCCCG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCCCG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UCCCG.Location = New System.Drawing.Point(252, 192)
        Me.UCCCG.Name = "UCCCG"
        Me.UCCCG.Size = New System.Drawing.Size(156, 18)
        Me.UCCCG.TabIndex = 12
        Me.UCCCG.Text = "Shape Edge Effect"
        Me.UCCCG.UseVisualStyleBackColor = True
        '
        'UCCCM
        '
        Me.UCCCM.Checked = True
        Me.UCCCM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCCCM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UCCCM.Location = New System.Drawing.Point(252, 174)
        Me.UCCCM.Name = "UCCCM"
        Me.UCCCM.Size = New System.Drawing.Size(156, 18)
        Me.UCCCM.TabIndex = 11
        Me.UCCCM.Text = "Shape Glow Color"
        Me.UCCCM.UseVisualStyleBackColor = True
        '
        'UCCCF
        '
        Me.UCCCF.Checked = True
        Me.UCCCF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCCCF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UCCCF.Location = New System.Drawing.Point(252, 138)
        Me.UCCCF.Name = "UCCCF"
        Me.UCCCF.Size = New System.Drawing.Size(156, 18)
        Me.UCCCF.TabIndex = 10
        Me.UCCCF.Text = "Text Edge Color"
        Me.UCCCF.UseVisualStyleBackColor = True
        '
        'UCCCE
        '
        Me.UCCCE.Checked = True
        Me.UCCCE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCCCE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UCCCE.Location = New System.Drawing.Point(252, 120)
        Me.UCCCE.Name = "UCCCE"
        Me.UCCCE.Size = New System.Drawing.Size(156, 18)
        Me.UCCCE.TabIndex = 9
        Me.UCCCE.Text = "Text Fade Color"
        Me.UCCCE.UseVisualStyleBackColor = True
        '
        'UCCCD
        '
        Me.UCCCD.Checked = True
        Me.UCCCD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCCCD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UCCCD.Location = New System.Drawing.Point(252, 102)
        Me.UCCCD.Name = "UCCCD"
        Me.UCCCD.Size = New System.Drawing.Size(156, 18)
        Me.UCCCD.TabIndex = 8
        Me.UCCCD.Text = "Text Fill Color"
        Me.UCCCD.UseVisualStyleBackColor = True
        '
        'UCCCN
        '
        Me.UCCCN.Checked = True
        Me.UCCCN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCCCN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UCCCN.Location = New System.Drawing.Point(414, 138)
        Me.UCCCN.Name = "UCCCN"
        Me.UCCCN.Size = New System.Drawing.Size(156, 18)
        Me.UCCCN.TabIndex = 15
        Me.UCCCN.Text = "Shape Reflection"
        Me.UCCCN.UseVisualStyleBackColor = True
        '
        'UCCCK
        '
        Me.UCCCK.Checked = True
        Me.UCCCK.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCCCK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UCCCK.Location = New System.Drawing.Point(414, 120)
        Me.UCCCK.Name = "UCCCK"
        Me.UCCCK.Size = New System.Drawing.Size(156, 18)
        Me.UCCCK.TabIndex = 14
        Me.UCCCK.Text = "Shape Shadow Effect"
        Me.UCCCK.UseVisualStyleBackColor = True
        '
        'UCCCL
        '
        Me.UCCCL.Checked = True
        Me.UCCCL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCCCL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UCCCL.Location = New System.Drawing.Point(414, 102)
        Me.UCCCL.Name = "UCCCL"
        Me.UCCCL.Size = New System.Drawing.Size(156, 18)
        Me.UCCCL.TabIndex = 13
        Me.UCCCL.Text = "Shape Light Effect"
        Me.UCCCL.UseVisualStyleBackColor = True
        '
        'frmClone
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(598, 285)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.pLogo)
        Me.Controls.Add(Me.bReset)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.UCCCG)
        Me.Controls.Add(Me.UCCCJ)
        Me.Controls.Add(Me.UCCCN)
        Me.Controls.Add(Me.UCCCK)
        Me.Controls.Add(Me.UCCCL)
        Me.Controls.Add(Me.UCCCM)
        Me.Controls.Add(Me.UCCCF)
        Me.Controls.Add(Me.UCCCE)
        Me.Controls.Add(Me.UCCCD)
        Me.Controls.Add(Me.UCCCI)
        Me.Controls.Add(Me.UCCCH)
        Me.Controls.Add(Me.UCCCC)
        Me.Controls.Add(Me.UCCCB)
        Me.Controls.Add(Me.UCCCA)
        Me.Controls.Add(Me.bClose)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClone"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Clone Settings..."
        Me.CMPL.ResumeLayout(False)
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopySettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bReset As System.Windows.Forms.Button
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents pLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UCCCA As System.Windows.Forms.CheckBox
    Friend WithEvents UCCCB As System.Windows.Forms.CheckBox
    Friend WithEvents UCCCC As System.Windows.Forms.CheckBox
    Friend WithEvents UCCCJ As System.Windows.Forms.CheckBox
    Friend WithEvents UCCCI As System.Windows.Forms.CheckBox
    Friend WithEvents UCCCH As System.Windows.Forms.CheckBox
    Friend WithEvents UCCCG As System.Windows.Forms.CheckBox
    Friend WithEvents UCCCM As System.Windows.Forms.CheckBox
    Friend WithEvents UCCCF As System.Windows.Forms.CheckBox
    Friend WithEvents UCCCE As System.Windows.Forms.CheckBox
    Friend WithEvents UCCCD As System.Windows.Forms.CheckBox
    Friend WithEvents UCCCN As System.Windows.Forms.CheckBox
    Friend WithEvents UCCCK As System.Windows.Forms.CheckBox
    Friend WithEvents UCCCL As System.Windows.Forms.CheckBox
End Class
