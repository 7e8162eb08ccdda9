<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColumn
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
        Me.MSNU = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WithoutTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextFirstRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextFirstColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CenterVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoFillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FillHeadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FillAllRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.pLogo = New System.Windows.Forms.PictureBox()
        Me.PCOL = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TXRO = New System.Windows.Forms.TextBox()
        Me.TXCO = New System.Windows.Forms.TextBox()
        Me.TXRW = New System.Windows.Forms.TextBox()
        Me.TXRH = New System.Windows.Forms.TextBox()
        Me.bColor = New System.Windows.Forms.Button()
        Me.bDefault = New System.Windows.Forms.Button()
        Me.bAccept = New System.Windows.Forms.Button()
        Me.bClose = New System.Windows.Forms.Button()
        Me.MSNU.SuspendLayout()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCOL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MSNU
        '
        Me.MSNU.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.MSNU.Dock = System.Windows.Forms.DockStyle.None
        Me.MSNU.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SettingsToolStripMenuItem})
        Me.MSNU.Location = New System.Drawing.Point(8, 8)
        Me.MSNU.Name = "MSNU"
        Me.MSNU.Size = New System.Drawing.Size(200, 24)
        Me.MSNU.TabIndex = 2957
        Me.MSNU.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WithoutTextToolStripMenuItem, Me.TextFirstRowToolStripMenuItem, Me.TextFirstColumnToolStripMenuItem, Me.CenterVerticalToolStripMenuItem, Me.ToolStripMenuItem1, Me.NoFillToolStripMenuItem, Me.FillHeadToolStripMenuItem, Me.FillAllRowsToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'WithoutTextToolStripMenuItem
        '
        Me.WithoutTextToolStripMenuItem.Name = "WithoutTextToolStripMenuItem"
        Me.WithoutTextToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.WithoutTextToolStripMenuItem.Text = "Without text label"
        '
        'TextFirstRowToolStripMenuItem
        '
        Me.TextFirstRowToolStripMenuItem.Name = "TextFirstRowToolStripMenuItem"
        Me.TextFirstRowToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.TextFirstRowToolStripMenuItem.Text = "Only text in first row"
        '
        'TextFirstColumnToolStripMenuItem
        '
        Me.TextFirstColumnToolStripMenuItem.Name = "TextFirstColumnToolStripMenuItem"
        Me.TextFirstColumnToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.TextFirstColumnToolStripMenuItem.Text = "Only text in first column"
        '
        'CenterVerticalToolStripMenuItem
        '
        Me.CenterVerticalToolStripMenuItem.Name = "CenterVerticalToolStripMenuItem"
        Me.CenterVerticalToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.CenterVerticalToolStripMenuItem.Text = "Center text verdical"
        '
        'NoFillToolStripMenuItem
        '
        Me.NoFillToolStripMenuItem.Name = "NoFillToolStripMenuItem"
        Me.NoFillToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.NoFillToolStripMenuItem.Text = "Don't fill with color..."
        '
        'FillHeadToolStripMenuItem
        '
        Me.FillHeadToolStripMenuItem.Name = "FillHeadToolStripMenuItem"
        Me.FillHeadToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.FillHeadToolStripMenuItem.Text = "Fill head with color"
        '
        'FillAllRowsToolStripMenuItem
        '
        Me.FillAllRowsToolStripMenuItem.Name = "FillAllRowsToolStripMenuItem"
        Me.FillAllRowsToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.FillAllRowsToolStripMenuItem.Text = "Fill all rows with color"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(217, 6)
        '
        'pLogo
        '
        Me.pLogo.Location = New System.Drawing.Point(12, 36)
        Me.pLogo.Name = "pLogo"
        Me.pLogo.Size = New System.Drawing.Size(64, 64)
        Me.pLogo.TabIndex = 2961
        Me.pLogo.TabStop = False
        Me.pLogo.Visible = False
        '
        'PCOL
        '
        Me.PCOL.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.PCOL.Location = New System.Drawing.Point(180, 241)
        Me.PCOL.Name = "PCOL"
        Me.PCOL.Size = New System.Drawing.Size(20, 20)
        Me.PCOL.TabIndex = 2962
        Me.PCOL.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(90, 44)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(492, 36)
        Me.Label4.TabIndex = 2963
        Me.Label4.Text = "Add Label Columns"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(90, 80)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(492, 20)
        Me.Label5.TabIndex = 2964
        Me.Label5.Text = "Add Label Columns to the project."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.AutoEllipsis = True
        Me.Label37.BackColor = System.Drawing.Color.White
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(18, 120)
        Me.Label37.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(150, 22)
        Me.Label37.TabIndex = 2965
        Me.Label37.Text = "Number of Rows:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.AutoEllipsis = True
        Me.Label38.BackColor = System.Drawing.Color.White
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(18, 150)
        Me.Label38.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(150, 22)
        Me.Label38.TabIndex = 2966
        Me.Label38.Text = "Number of Columns:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.AutoEllipsis = True
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(18, 180)
        Me.Label39.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(150, 22)
        Me.Label39.TabIndex = 2967
        Me.Label39.Text = "Type Row Width:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.AutoEllipsis = True
        Me.Label40.BackColor = System.Drawing.Color.White
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(18, 210)
        Me.Label40.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(150, 22)
        Me.Label40.TabIndex = 2968
        Me.Label40.Text = "Type Row Height:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.AutoEllipsis = True
        Me.Label41.BackColor = System.Drawing.Color.White
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(18, 240)
        Me.Label41.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(150, 22)
        Me.Label41.TabIndex = 2969
        Me.Label41.Text = "Select Row Color:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXRO
        '
        Me.TXRO.BackColor = System.Drawing.Color.White
        Me.TXRO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXRO.Location = New System.Drawing.Point(180, 120)
        Me.TXRO.MaxLength = 4
        Me.TXRO.Name = "TXRO"
        Me.TXRO.Size = New System.Drawing.Size(114, 22)
        Me.TXRO.TabIndex = 4
        Me.TXRO.Text = "5"
        Me.TXRO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXCO
        '
        Me.TXCO.BackColor = System.Drawing.Color.White
        Me.TXCO.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXCO.Location = New System.Drawing.Point(180, 150)
        Me.TXCO.MaxLength = 4
        Me.TXCO.Name = "TXCO"
        Me.TXCO.Size = New System.Drawing.Size(114, 22)
        Me.TXCO.TabIndex = 5
        Me.TXCO.Text = "3"
        Me.TXCO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXRW
        '
        Me.TXRW.BackColor = System.Drawing.Color.White
        Me.TXRW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXRW.Location = New System.Drawing.Point(180, 180)
        Me.TXRW.MaxLength = 4
        Me.TXRW.Name = "TXRW"
        Me.TXRW.Size = New System.Drawing.Size(114, 22)
        Me.TXRW.TabIndex = 6
        Me.TXRW.Text = "150"
        Me.TXRW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXRH
        '
        Me.TXRH.BackColor = System.Drawing.Color.White
        Me.TXRH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXRH.Location = New System.Drawing.Point(180, 210)
        Me.TXRH.MaxLength = 4
        Me.TXRH.Name = "TXRH"
        Me.TXRH.Size = New System.Drawing.Size(114, 22)
        Me.TXRH.TabIndex = 7
        Me.TXRH.Text = "30"
        Me.TXRH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bColor
        '
        Me.bColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bColor.Location = New System.Drawing.Point(216, 239)
        Me.bColor.Name = "bColor"
        Me.bColor.Size = New System.Drawing.Size(78, 24)
        Me.bColor.TabIndex = 2
        Me.bColor.Text = "Select..."
        Me.bColor.UseVisualStyleBackColor = True
        '
        'bDefault
        '
        Me.bDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bDefault.Location = New System.Drawing.Point(18, 300)
        Me.bDefault.Name = "bDefault"
        Me.bDefault.Size = New System.Drawing.Size(110, 24)
        Me.bDefault.TabIndex = 3
        Me.bDefault.Text = "Default Settings"
        Me.bDefault.UseVisualStyleBackColor = True
        '
        'bAccept
        '
        Me.bAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAccept.Location = New System.Drawing.Point(202, 300)
        Me.bAccept.Name = "bAccept"
        Me.bAccept.Size = New System.Drawing.Size(78, 24)
        Me.bAccept.TabIndex = 1
        Me.bAccept.Text = "Accept"
        Me.bAccept.UseVisualStyleBackColor = True
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(292, 300)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(78, 24)
        Me.bClose.TabIndex = 0
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'frmColumn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(383, 336)
        Me.Controls.Add(Me.MSNU)
        Me.Controls.Add(Me.pLogo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.TXRO)
        Me.Controls.Add(Me.TXCO)
        Me.Controls.Add(Me.TXRW)
        Me.Controls.Add(Me.TXRH)
        Me.Controls.Add(Me.PCOL)
        Me.Controls.Add(Me.bColor)
        Me.Controls.Add(Me.bDefault)
        Me.Controls.Add(Me.bAccept)
        Me.Controls.Add(Me.bClose)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MSNU
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmColumn"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Add Label Columns"
        Me.MSNU.ResumeLayout(False)
        Me.MSNU.PerformLayout()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCOL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MSNU As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WithoutTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextFirstRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextFirstColumnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CenterVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoFillToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FillHeadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FillAllRowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pLogo As System.Windows.Forms.PictureBox
    Friend WithEvents PCOL As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TXRO As System.Windows.Forms.TextBox
    Friend WithEvents TXCO As System.Windows.Forms.TextBox
    Friend WithEvents TXRW As System.Windows.Forms.TextBox
    Friend WithEvents TXRH As System.Windows.Forms.TextBox
    Friend WithEvents bColor As System.Windows.Forms.Button
    Friend WithEvents bDefault As System.Windows.Forms.Button
    Friend WithEvents bAccept As System.Windows.Forms.Button
    Friend WithEvents bClose As System.Windows.Forms.Button
End Class
