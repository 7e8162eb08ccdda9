<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the UserControl Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TmFocus = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PIIN = New System.Windows.Forms.PictureBox()
        Me.CMTM = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SameColorStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SameShapeCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PAEN = New System.Windows.Forms.Panel()
        Me.PTEM = New System.Windows.Forms.PictureBox()
        Me.TmScroll = New System.Windows.Forms.Timer(Me.components)
        Me.PSLC = New System.Windows.Forms.PictureBox()
        Me.PSLA = New System.Windows.Forms.PictureBox()
        Me.BlockTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.CountFoundItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel2.SuspendLayout()
        CType(Me.PIIN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMTM.SuspendLayout()
        Me.PAEN.SuspendLayout()
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TmFocus
        '
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.PIIN)
        Me.Panel2.Location = New System.Drawing.Point(6, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(180, 42)
        Me.Panel2.TabIndex = 2
        '
        'PIIN
        '
        Me.PIIN.BackColor = System.Drawing.Color.White
        Me.PIIN.ContextMenuStrip = Me.CMTM
        Me.PIIN.Location = New System.Drawing.Point(6, 6)
        Me.PIIN.Name = "PIIN"
        Me.PIIN.Size = New System.Drawing.Size(24, 24)
        Me.PIIN.TabIndex = 1
        Me.PIIN.TabStop = False
        '
        'CMTM
        '
        Me.CMTM.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMTM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem, Me.ToolStripMenuItem1, Me.SameColorStyleToolStripMenuItem, Me.SameShapeCodeToolStripMenuItem, Me.ToolStripMenuItem2, Me.CountFoundItemsToolStripMenuItem})
        Me.CMTM.Name = "CMRF"
        Me.CMTM.ShowCheckMargin = True
        Me.CMTM.ShowImageMargin = False
        Me.CMTM.Size = New System.Drawing.Size(177, 126)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'SameColorStyleToolStripMenuItem
        '
        Me.SameColorStyleToolStripMenuItem.Checked = True
        Me.SameColorStyleToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SameColorStyleToolStripMenuItem.Name = "SameColorStyleToolStripMenuItem"
        Me.SameColorStyleToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.SameColorStyleToolStripMenuItem.Text = "Same Color Style"
        '
        'SameShapeCodeToolStripMenuItem
        '
        Me.SameShapeCodeToolStripMenuItem.Name = "SameShapeCodeToolStripMenuItem"
        Me.SameShapeCodeToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.SameShapeCodeToolStripMenuItem.Text = "Same Shape Code"
        '
        'PAEN
        '
        Me.PAEN.BackColor = System.Drawing.Color.White
        Me.PAEN.Controls.Add(Me.PTEM)
        Me.PAEN.Location = New System.Drawing.Point(6, 54)
        Me.PAEN.Name = "PAEN"
        Me.PAEN.Size = New System.Drawing.Size(180, 60)
        Me.PAEN.TabIndex = 2728
        '
        'PTEM
        '
        Me.PTEM.BackColor = System.Drawing.Color.White
        Me.PTEM.Location = New System.Drawing.Point(6, 6)
        Me.PTEM.Name = "PTEM"
        Me.PTEM.Size = New System.Drawing.Size(24, 24)
        Me.PTEM.TabIndex = 2691
        Me.PTEM.TabStop = False
        '
        'TmScroll
        '
        '
        'PSLC
        '
        Me.PSLC.BackColor = System.Drawing.Color.White
        Me.PSLC.Location = New System.Drawing.Point(216, 36)
        Me.PSLC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLC.Name = "PSLC"
        Me.PSLC.Size = New System.Drawing.Size(18, 18)
        Me.PSLC.TabIndex = 2732
        Me.PSLC.TabStop = False
        '
        'PSLA
        '
        Me.PSLA.BackColor = System.Drawing.Color.White
        Me.PSLA.Location = New System.Drawing.Point(216, 12)
        Me.PSLA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLA.Name = "PSLA"
        Me.PSLA.Size = New System.Drawing.Size(18, 18)
        Me.PSLA.TabIndex = 2731
        Me.PSLA.TabStop = False
        '
        'BlockTip
        '
        Me.BlockTip.OwnerDraw = True
        '
        'CountFoundItemsToolStripMenuItem
        '
        Me.CountFoundItemsToolStripMenuItem.Name = "CountFoundItemsToolStripMenuItem"
        Me.CountFoundItemsToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.CountFoundItemsToolStripMenuItem.Text = "Count Items Found"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(173, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(173, 6)
        '
        'uView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.PSLC)
        Me.Controls.Add(Me.PSLA)
        Me.Controls.Add(Me.PAEN)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "uView"
        Me.Size = New System.Drawing.Size(244, 127)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PIIN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMTM.ResumeLayout(False)
        Me.PAEN.ResumeLayout(False)
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TmFocus As System.Windows.Forms.Timer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PIIN As System.Windows.Forms.PictureBox
    Friend WithEvents PAEN As System.Windows.Forms.Panel
    Friend WithEvents PTEM As System.Windows.Forms.PictureBox
    Friend WithEvents PSLC As System.Windows.Forms.PictureBox
    Friend WithEvents PSLA As System.Windows.Forms.PictureBox
    Public WithEvents TmScroll As System.Windows.Forms.Timer
    Friend WithEvents BlockTip As System.Windows.Forms.ToolTip
    Friend WithEvents SameColorStyleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SameShapeCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CMTM As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CountFoundItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator

End Class
