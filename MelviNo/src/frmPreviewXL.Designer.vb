<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreview
    Inherits MetroFramework.Forms.MetroForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PTEM = New System.Windows.Forms.PictureBox()
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenTemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveImageAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyHalfToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyQuartToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyA4V7ToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReduceImageSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WithoutFrameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlsoSaveImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowBackImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintTemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.StartSlideshowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopSlideshowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TmOpacity = New System.Windows.Forms.Timer(Me.components)
        Me.TmKeys = New System.Windows.Forms.Timer(Me.components)
        Me.TmFocus = New System.Windows.Forms.Timer(Me.components)
        Me.PSLA = New System.Windows.Forms.PictureBox()
        Me.PSLC = New System.Windows.Forms.PictureBox()
        Me.PTOP = New System.Windows.Forms.PictureBox()
        Me.TmSlideshow = New System.Windows.Forms.Timer(Me.components)
        Me.PLBA = New MelviNo.pLabel(Me.components)
        Me.PLBC = New MelviNo.pLabel(Me.components)
        Me.PLBB = New MelviNo.pLabel(Me.components)
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMPL.SuspendLayout()
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PTOP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PLBA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PLBC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PLBB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PTEM
        '
        Me.PTEM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PTEM.BackColor = System.Drawing.Color.White
        Me.PTEM.Location = New System.Drawing.Point(20, 66)
        Me.PTEM.Name = "PTEM"
        Me.PTEM.Size = New System.Drawing.Size(580, 372)
        Me.PTEM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PTEM.TabIndex = 1
        Me.PTEM.TabStop = False
        '
        'CMPL
        '
        Me.CMPL.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMPL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenTemplateToolStripMenuItem, Me.SaveImageAsToolStripMenuItem, Me.ToolStripMenuItem1, Me.CopyToClipboardToolStripMenuItem, Me.ToolStripMenuItem4, Me.CopyHalfToClipboardToolStripMenuItem, Me.CopyQuartToClipboardToolStripMenuItem, Me.CopyA4V7ToClipboardToolStripMenuItem, Me.ReduceImageSizeToolStripMenuItem, Me.WithoutFrameToolStripMenuItem, Me.AlsoSaveImageToolStripMenuItem, Me.ToolStripMenuItem5, Me.ShowBackImageToolStripMenuItem, Me.PrintTemplateToolStripMenuItem, Me.ToolStripMenuItem2, Me.StartSlideshowToolStripMenuItem, Me.StopSlideshowToolStripMenuItem, Me.ToolStripMenuItem3, Me.CloseToolStripMenuItem})
        Me.CMPL.Name = "CMPD"
        Me.CMPL.Size = New System.Drawing.Size(214, 342)
        '
        'OpenTemplateToolStripMenuItem
        '
        Me.OpenTemplateToolStripMenuItem.Name = "OpenTemplateToolStripMenuItem"
        Me.OpenTemplateToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenTemplateToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.OpenTemplateToolStripMenuItem.Text = "Open Template"
        '
        'SaveImageAsToolStripMenuItem
        '
        Me.SaveImageAsToolStripMenuItem.Name = "SaveImageAsToolStripMenuItem"
        Me.SaveImageAsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveImageAsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.SaveImageAsToolStripMenuItem.Text = "Save Image as..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(210, 6)
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyToClipboardToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.CopyToClipboardToolStripMenuItem.Text = "Copy to Clipboard"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(210, 6)
        '
        'CopyHalfToClipboardToolStripMenuItem
        '
        Me.CopyHalfToClipboardToolStripMenuItem.Name = "CopyHalfToClipboardToolStripMenuItem"
        Me.CopyHalfToClipboardToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.CopyHalfToClipboardToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.CopyHalfToClipboardToolStripMenuItem.Text = "Copy to Clipboard"
        '
        'CopyQuartToClipboardToolStripMenuItem
        '
        Me.CopyQuartToClipboardToolStripMenuItem.Name = "CopyQuartToClipboardToolStripMenuItem"
        Me.CopyQuartToClipboardToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.CopyQuartToClipboardToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.CopyQuartToClipboardToolStripMenuItem.Text = "Copy to Clipboard"
        '
        'CopyA4V7ToClipboardToolStripMenuItem
        '
        Me.CopyA4V7ToClipboardToolStripMenuItem.Name = "CopyA4V7ToClipboardToolStripMenuItem"
        Me.CopyA4V7ToClipboardToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.CopyA4V7ToClipboardToolStripMenuItem.Text = "Copy to Clipboard"
        '
        'ReduceImageSizeToolStripMenuItem
        '
        Me.ReduceImageSizeToolStripMenuItem.Name = "ReduceImageSizeToolStripMenuItem"
        Me.ReduceImageSizeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ReduceImageSizeToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ReduceImageSizeToolStripMenuItem.Text = "Reduce Image Size"
        '
        'WithoutFrameToolStripMenuItem
        '
        Me.WithoutFrameToolStripMenuItem.Name = "WithoutFrameToolStripMenuItem"
        Me.WithoutFrameToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.WithoutFrameToolStripMenuItem.Text = "Without Frame"
        '
        'AlsoSaveImageToolStripMenuItem
        '
        Me.AlsoSaveImageToolStripMenuItem.Checked = True
        Me.AlsoSaveImageToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AlsoSaveImageToolStripMenuItem.Name = "AlsoSaveImageToolStripMenuItem"
        Me.AlsoSaveImageToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.AlsoSaveImageToolStripMenuItem.Text = "Also Save Image..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(210, 6)
        '
        'ShowBackImageToolStripMenuItem
        '
        Me.ShowBackImageToolStripMenuItem.Name = "ShowBackImageToolStripMenuItem"
        Me.ShowBackImageToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ShowBackImageToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ShowBackImageToolStripMenuItem.Text = "Show Inside Image"
        '
        'PrintTemplateToolStripMenuItem
        '
        Me.PrintTemplateToolStripMenuItem.Name = "PrintTemplateToolStripMenuItem"
        Me.PrintTemplateToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintTemplateToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.PrintTemplateToolStripMenuItem.Text = "Print Template"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(210, 6)
        '
        'StartSlideshowToolStripMenuItem
        '
        Me.StartSlideshowToolStripMenuItem.Name = "StartSlideshowToolStripMenuItem"
        Me.StartSlideshowToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.StartSlideshowToolStripMenuItem.Text = "Start Slideshow"
        '
        'StopSlideshowToolStripMenuItem
        '
        Me.StopSlideshowToolStripMenuItem.Name = "StopSlideshowToolStripMenuItem"
        Me.StopSlideshowToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.StopSlideshowToolStripMenuItem.Text = "Stop Slideshow"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(210, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'TmOpacity
        '
        '
        'TmKeys
        '
        '
        'TmFocus
        '
        '
        'PSLA
        '
        Me.PSLA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PSLA.BackColor = System.Drawing.Color.White
        Me.PSLA.Location = New System.Drawing.Point(54, 450)
        Me.PSLA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLA.Name = "PSLA"
        Me.PSLA.Size = New System.Drawing.Size(18, 18)
        Me.PSLA.TabIndex = 2852
        Me.PSLA.TabStop = False
        '
        'PSLC
        '
        Me.PSLC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PSLC.BackColor = System.Drawing.Color.White
        Me.PSLC.Location = New System.Drawing.Point(78, 450)
        Me.PSLC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PSLC.Name = "PSLC"
        Me.PSLC.Size = New System.Drawing.Size(18, 18)
        Me.PSLC.TabIndex = 2853
        Me.PSLC.TabStop = False
        '
        'PTOP
        '
        Me.PTOP.BackColor = System.Drawing.Color.White
        Me.PTOP.Dock = System.Windows.Forms.DockStyle.Top
        Me.PTOP.Location = New System.Drawing.Point(20, 30)
        Me.PTOP.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PTOP.Name = "PTOP"
        Me.PTOP.Size = New System.Drawing.Size(580, 24)
        Me.PTOP.TabIndex = 2854
        Me.PTOP.TabStop = False
        '
        'TmSlideshow
        '
        '
        'PLBA
        '
        Me.PLBA.AlignAt = "1"
        Me.PLBA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PLBA.Location = New System.Drawing.Point(306, 448)
        Me.PLBA.Name = "PLBA"
        Me.PLBA.Size = New System.Drawing.Size(108, 24)
        Me.PLBA.TabIndex = 2851
        Me.PLBA.TabStop = False
        Me.PLBA.Text = "Print Template"
        Me.PLBA.Title = "Print Template"
        '
        'PLBC
        '
        Me.PLBC.AlignAt = "1"
        Me.PLBC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PLBC.Location = New System.Drawing.Point(535, 448)
        Me.PLBC.Name = "PLBC"
        Me.PLBC.Size = New System.Drawing.Size(72, 24)
        Me.PLBC.TabIndex = 2850
        Me.PLBC.TabStop = False
        Me.PLBC.Text = "Close"
        Me.PLBC.Title = "Close"
        '
        'PLBB
        '
        Me.PLBB.AlignAt = "1"
        Me.PLBB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PLBB.Location = New System.Drawing.Point(421, 448)
        Me.PLBB.Name = "PLBB"
        Me.PLBB.Size = New System.Drawing.Size(108, 24)
        Me.PLBB.TabIndex = 2849
        Me.PLBB.TabStop = False
        Me.PLBB.Text = "Open Template"
        Me.PLBB.Title = "Open Template"
        '
        'frmPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 480)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.PTOP)
        Me.Controls.Add(Me.PSLA)
        Me.Controls.Add(Me.PLBA)
        Me.Controls.Add(Me.PSLC)
        Me.Controls.Add(Me.PLBC)
        Me.Controls.Add(Me.PLBB)
        Me.Controls.Add(Me.PTEM)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPreview"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMPL.ResumeLayout(False)
        CType(Me.PSLA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSLC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PTOP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PLBA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PLBC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PLBB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PTEM As System.Windows.Forms.PictureBox
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TmOpacity As System.Windows.Forms.Timer
    Private WithEvents TmKeys As System.Windows.Forms.Timer
    Friend WithEvents TmFocus As System.Windows.Forms.Timer
    Friend WithEvents PLBB As pLabel
    Friend WithEvents PLBC As pLabel
    Friend WithEvents PLBA As pLabel
    Friend WithEvents PrintTemplateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenTemplateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveImageAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PSLA As System.Windows.Forms.PictureBox
    Friend WithEvents PSLC As System.Windows.Forms.PictureBox
    Friend WithEvents PTOP As System.Windows.Forms.PictureBox
    Friend WithEvents StartSlideshowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopSlideshowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TmSlideshow As System.Windows.Forms.Timer
    Friend WithEvents CopyHalfToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyQuartToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReduceImageSizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowBackImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlsoSaveImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WithoutFrameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyA4V7ToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
