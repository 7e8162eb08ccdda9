<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uTemplates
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MSNU = New System.Windows.Forms.MenuStrip()
        Me.TemplatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenTemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintTemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RenameTemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateTemplatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowFilenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowInGroupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowMediaImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.LT01 = New MelviNo.uSideview()
        Me.PAEN = New System.Windows.Forms.Panel()
        Me.PTEM = New System.Windows.Forms.PictureBox()
        Me.PSLA = New System.Windows.Forms.PictureBox()
        Me.PSLC = New System.Windows.Forms.PictureBox()
        Me.LBIF = New System.Windows.Forms.Label()
        Me.TmFocus = New System.Windows.Forms.Timer(Me.components)
        Me.TmScroll = New System.Windows.Forms.Timer(Me.components)
        Me.MSNU.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PAEN.SuspendLayout()
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MSNU
        '
        Me.MSNU.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.MSNU.Dock = System.Windows.Forms.DockStyle.None
        Me.MSNU.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TemplatesToolStripMenuItem, Me.ViewToolStripMenuItem})
        Me.MSNU.Location = New System.Drawing.Point(0, 3)
        Me.MSNU.Name = "MSNU"
        Me.MSNU.Size = New System.Drawing.Size(604, 24)
        Me.MSNU.TabIndex = 2757
        Me.MSNU.Text = "MenuStrip1"
        '
        'TemplatesToolStripMenuItem
        '
        Me.TemplatesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenTemplateToolStripMenuItem, Me.ShowPreviewToolStripMenuItem, Me.PrintTemplateToolStripMenuItem, Me.ToolStripMenuItem1, Me.RenameTemplateToolStripMenuItem, Me.UpdateTemplatesToolStripMenuItem, Me.ToolStripMenuItem2, Me.CloseToolStripMenuItem})
        Me.TemplatesToolStripMenuItem.Name = "TemplatesToolStripMenuItem"
        Me.TemplatesToolStripMenuItem.Size = New System.Drawing.Size(74, 20)
        Me.TemplatesToolStripMenuItem.Text = "Templates"
        '
        'OpenTemplateToolStripMenuItem
        '
        Me.OpenTemplateToolStripMenuItem.Name = "OpenTemplateToolStripMenuItem"
        Me.OpenTemplateToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OpenTemplateToolStripMenuItem.Text = "Open Template"
        '
        'ShowPreviewToolStripMenuItem
        '
        Me.ShowPreviewToolStripMenuItem.Name = "ShowPreviewToolStripMenuItem"
        Me.ShowPreviewToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ShowPreviewToolStripMenuItem.Text = "Show Preview..."
        '
        'PrintTemplateToolStripMenuItem
        '
        Me.PrintTemplateToolStripMenuItem.Name = "PrintTemplateToolStripMenuItem"
        Me.PrintTemplateToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.PrintTemplateToolStripMenuItem.Text = "Print Template"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 6)
        '
        'RenameTemplateToolStripMenuItem
        '
        Me.RenameTemplateToolStripMenuItem.Name = "RenameTemplateToolStripMenuItem"
        Me.RenameTemplateToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RenameTemplateToolStripMenuItem.Text = "Rename Template"
        '
        'UpdateTemplatesToolStripMenuItem
        '
        Me.UpdateTemplatesToolStripMenuItem.Name = "UpdateTemplatesToolStripMenuItem"
        Me.UpdateTemplatesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.UpdateTemplatesToolStripMenuItem.Text = "Update Templates"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(177, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowFilenameToolStripMenuItem, Me.ShowInGroupsToolStripMenuItem, Me.ShowMediaImageToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "Group"
        '
        'ShowFilenameToolStripMenuItem
        '
        Me.ShowFilenameToolStripMenuItem.Checked = True
        Me.ShowFilenameToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowFilenameToolStripMenuItem.Name = "ShowFilenameToolStripMenuItem"
        Me.ShowFilenameToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ShowFilenameToolStripMenuItem.Text = "Show Filename"
        '
        'ShowInGroupsToolStripMenuItem
        '
        Me.ShowInGroupsToolStripMenuItem.Checked = True
        Me.ShowInGroupsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowInGroupsToolStripMenuItem.Name = "ShowInGroupsToolStripMenuItem"
        Me.ShowInGroupsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ShowInGroupsToolStripMenuItem.Text = "Show in Groups..."
        '
        'ShowMediaImageToolStripMenuItem
        '
        Me.ShowMediaImageToolStripMenuItem.Name = "ShowMediaImageToolStripMenuItem"
        Me.ShowMediaImageToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ShowMediaImageToolStripMenuItem.Text = "Show Media Images"
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(81, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PictureBox9.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(604, 3)
        Me.PictureBox9.TabIndex = 2758
        Me.PictureBox9.TabStop = False
        '
        'LT01
        '
        Me.LT01.BackColor = System.Drawing.Color.White
        Me.LT01.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LT01.Location = New System.Drawing.Point(0, 31)
        Me.LT01.Name = "LT01"
        Me.LT01.Size = New System.Drawing.Size(180, 240)
        Me.LT01.TabIndex = 2759
        '
        'PAEN
        '
        Me.PAEN.BackColor = System.Drawing.Color.White
        Me.PAEN.Controls.Add(Me.PTEM)
        Me.PAEN.Location = New System.Drawing.Point(186, 31)
        Me.PAEN.Name = "PAEN"
        Me.PAEN.Size = New System.Drawing.Size(388, 220)
        Me.PAEN.TabIndex = 2749
        '
        'PTEM
        '
        Me.PTEM.BackColor = System.Drawing.Color.White
        Me.PTEM.Location = New System.Drawing.Point(6, 6)
        Me.PTEM.Name = "PTEM"
        Me.PTEM.Size = New System.Drawing.Size(210, 200)
        Me.PTEM.TabIndex = 2691
        Me.PTEM.TabStop = False
        '
        'PSLA
        '
        Me.PSLA.BackColor = System.Drawing.Color.White
        Me.PSLA.Location = New System.Drawing.Point(580, 36)
        Me.PSLA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLA.Name = "PSLA"
        Me.PSLA.Size = New System.Drawing.Size(20, 20)
        Me.PSLA.TabIndex = 2750
        Me.PSLA.TabStop = False
        '
        'PSLC
        '
        Me.PSLC.BackColor = System.Drawing.Color.White
        Me.PSLC.Location = New System.Drawing.Point(580, 60)
        Me.PSLC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLC.Name = "PSLC"
        Me.PSLC.Size = New System.Drawing.Size(20, 20)
        Me.PSLC.TabIndex = 2751
        Me.PSLC.TabStop = False
        '
        'LBIF
        '
        Me.LBIF.AutoEllipsis = True
        Me.LBIF.BackColor = System.Drawing.Color.White
        Me.LBIF.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBIF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.LBIF.Location = New System.Drawing.Point(186, 254)
        Me.LBIF.Name = "LBIF"
        Me.LBIF.Size = New System.Drawing.Size(388, 18)
        Me.LBIF.TabIndex = 2760
        Me.LBIF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TmFocus
        '
        '
        'TmScroll
        '
        '
        'uTemplates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.LBIF)
        Me.Controls.Add(Me.PSLC)
        Me.Controls.Add(Me.PSLA)
        Me.Controls.Add(Me.PAEN)
        Me.Controls.Add(Me.LT01)
        Me.Controls.Add(Me.MSNU)
        Me.Controls.Add(Me.PictureBox9)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "uTemplates"
        Me.Size = New System.Drawing.Size(604, 276)
        Me.MSNU.ResumeLayout(False)
        Me.MSNU.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PAEN.ResumeLayout(False)
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MSNU As System.Windows.Forms.MenuStrip
    Friend WithEvents TemplatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenTemplateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintTemplateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RenameTemplateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateTemplatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowFilenameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowInGroupsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowMediaImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents LT01 As MelviNo.uSideview
    Friend WithEvents PAEN As System.Windows.Forms.Panel
    Friend WithEvents PTEM As System.Windows.Forms.PictureBox
    Friend WithEvents PSLA As System.Windows.Forms.PictureBox
    Friend WithEvents PSLC As System.Windows.Forms.PictureBox
    Friend WithEvents LBIF As System.Windows.Forms.Label
    Friend WithEvents TmFocus As System.Windows.Forms.Timer
    Friend WithEvents TmScroll As System.Windows.Forms.Timer

End Class
