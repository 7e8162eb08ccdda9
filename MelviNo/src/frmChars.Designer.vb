<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChars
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
        Me.PSLC = New System.Windows.Forms.PictureBox()
        Me.PSLA = New System.Windows.Forms.PictureBox()
        Me.PAEN = New System.Windows.Forms.Panel()
        Me.PTEM = New System.Windows.Forms.PictureBox()
        Me.TmScroll = New System.Windows.Forms.Timer(Me.components)
        Me.TmFocus = New System.Windows.Forms.Timer(Me.components)
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PAEN.SuspendLayout()
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMPL.SuspendLayout()
        Me.SuspendLayout()
        '
        'PSLC
        '
        Me.PSLC.BackColor = System.Drawing.Color.White
        Me.PSLC.Location = New System.Drawing.Point(751, 195)
        Me.PSLC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLC.Name = "PSLC"
        Me.PSLC.Size = New System.Drawing.Size(18, 18)
        Me.PSLC.TabIndex = 2736
        Me.PSLC.TabStop = False
        '
        'PSLA
        '
        Me.PSLA.BackColor = System.Drawing.Color.White
        Me.PSLA.Location = New System.Drawing.Point(751, 171)
        Me.PSLA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLA.Name = "PSLA"
        Me.PSLA.Size = New System.Drawing.Size(18, 18)
        Me.PSLA.TabIndex = 2735
        Me.PSLA.TabStop = False
        '
        'PAEN
        '
        Me.PAEN.BackColor = System.Drawing.Color.White
        Me.PAEN.Controls.Add(Me.PTEM)
        Me.PAEN.Location = New System.Drawing.Point(12, 36)
        Me.PAEN.Name = "PAEN"
        Me.PAEN.Size = New System.Drawing.Size(576, 354)
        Me.PAEN.TabIndex = 2734
        '
        'PTEM
        '
        Me.PTEM.BackColor = System.Drawing.Color.White
        Me.PTEM.Location = New System.Drawing.Point(6, 6)
        Me.PTEM.Name = "PTEM"
        Me.PTEM.Size = New System.Drawing.Size(114, 126)
        Me.PTEM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PTEM.TabIndex = 2691
        Me.PTEM.TabStop = False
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
        'frmChars
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(616, 410)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.PSLC)
        Me.Controls.Add(Me.PSLA)
        Me.Controls.Add(Me.PAEN)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChars"
        Me.Opacity = 0.0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Character Map..."
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PAEN.ResumeLayout(False)
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMPL.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PSLC As System.Windows.Forms.PictureBox
    Friend WithEvents PSLA As System.Windows.Forms.PictureBox
    Friend WithEvents PAEN As System.Windows.Forms.Panel
    Friend WithEvents PTEM As System.Windows.Forms.PictureBox
    Public WithEvents TmScroll As System.Windows.Forms.Timer
    Friend WithEvents TmFocus As System.Windows.Forms.Timer
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
