<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits MetroFramework.Forms.MetroForm

    'Program vild Dispose af komponentlisten til overføres.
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

    'Krævet for Windows Form-designer
    Private components As System.ComponentModel.IContainer

    'BEMÆRK: Den efterfølgende procedure er påkrævet for Windows Form-designer.
    'Denne kan ændres i Vis design eller design af koder. 
    'Brug ikke Kodeeditoren til at ændre den.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.LHOM = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.LC03 = New System.Windows.Forms.Label()
        Me.LC04 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.LMAI = New System.Windows.Forms.Label()
        Me.pLogo = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.bClose = New System.Windows.Forms.Button()
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bActivate = New System.Windows.Forms.Button()
        Me.BlockTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMPL.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TextBox1.ForeColor = System.Drawing.Color.DimGray
        Me.TextBox1.Location = New System.Drawing.Point(156, 252)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(258, 22)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = "Type your name here..."
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(54, 252)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 22)
        Me.Label12.TabIndex = 2711
        Me.Label12.Text = "Template By:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label78
        '
        Me.Label78.AutoEllipsis = True
        Me.Label78.BackColor = System.Drawing.Color.White
        Me.Label78.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label78.ForeColor = System.Drawing.Color.DimGray
        Me.Label78.Location = New System.Drawing.Point(156, 126)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(264, 16)
        Me.Label78.TabIndex = 2710
        Me.Label78.Text = "English translation by: FendaTro"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(54, 90)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 16)
        Me.Label9.TabIndex = 2697
        Me.Label9.Text = "Database Version:"
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.White
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label54.ForeColor = System.Drawing.Color.DimGray
        Me.Label54.Location = New System.Drawing.Point(54, 180)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(96, 16)
        Me.Label54.TabIndex = 2695
        Me.Label54.Text = "Homepage:"
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.White
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label59.ForeColor = System.Drawing.Color.DimGray
        Me.Label59.Location = New System.Drawing.Point(54, 108)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(96, 16)
        Me.Label59.TabIndex = 2696
        Me.Label59.Text = "Language File:"
        '
        'Label61
        '
        Me.Label61.AutoEllipsis = True
        Me.Label61.BackColor = System.Drawing.Color.White
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label61.ForeColor = System.Drawing.Color.DimGray
        Me.Label61.Location = New System.Drawing.Point(156, 144)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(264, 16)
        Me.Label61.TabIndex = 2706
        '
        'Label68
        '
        Me.Label68.AutoEllipsis = True
        Me.Label68.BackColor = System.Drawing.Color.White
        Me.Label68.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label68.ForeColor = System.Drawing.Color.DimGray
        Me.Label68.Location = New System.Drawing.Point(156, 216)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(264, 16)
        Me.Label68.TabIndex = 2698
        Me.Label68.Text = "FendaTro"
        '
        'LHOM
        '
        Me.LHOM.AutoEllipsis = True
        Me.LHOM.BackColor = System.Drawing.Color.White
        Me.LHOM.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LHOM.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LHOM.ForeColor = System.Drawing.Color.DimGray
        Me.LHOM.Location = New System.Drawing.Point(156, 180)
        Me.LHOM.Name = "LHOM"
        Me.LHOM.Size = New System.Drawing.Size(264, 16)
        Me.LHOM.TabIndex = 2699
        Me.LHOM.Text = "www.beldanix.example"
        '
        'Label69
        '
        Me.Label69.AutoEllipsis = True
        Me.Label69.BackColor = System.Drawing.Color.White
        Me.Label69.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label69.ForeColor = System.Drawing.Color.DimGray
        Me.Label69.Location = New System.Drawing.Point(54, 294)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(360, 60)
        Me.Label69.TabIndex = 2702
        Me.Label69.Text = "Copyright © 2008-2017 Nordic BeldaNix Software. All Rights Reserved. CalvaVex Crea" & _
    "tive Studio, the CalvaVex Creative Studio logo, and BeldaNix are Registered Tradema" & _
    "rk of BeldaNix."
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.White
        Me.Label72.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label72.ForeColor = System.Drawing.Color.DimGray
        Me.Label72.Location = New System.Drawing.Point(54, 144)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(96, 16)
        Me.Label72.TabIndex = 2705
        Me.Label72.Text = "File Version:"
        '
        'LC03
        '
        Me.LC03.AutoEllipsis = True
        Me.LC03.BackColor = System.Drawing.Color.White
        Me.LC03.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LC03.ForeColor = System.Drawing.Color.DimGray
        Me.LC03.Location = New System.Drawing.Point(156, 108)
        Me.LC03.Name = "LC03"
        Me.LC03.Size = New System.Drawing.Size(264, 16)
        Me.LC03.TabIndex = 2700
        Me.LC03.Text = "English"
        '
        'LC04
        '
        Me.LC04.AutoEllipsis = True
        Me.LC04.BackColor = System.Drawing.Color.White
        Me.LC04.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LC04.ForeColor = System.Drawing.Color.DimGray
        Me.LC04.Location = New System.Drawing.Point(156, 90)
        Me.LC04.Name = "LC04"
        Me.LC04.Size = New System.Drawing.Size(264, 16)
        Me.LC04.TabIndex = 2701
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.White
        Me.Label73.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label73.ForeColor = System.Drawing.Color.DimGray
        Me.Label73.Location = New System.Drawing.Point(54, 198)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(96, 16)
        Me.Label73.TabIndex = 2703
        Me.Label73.Text = "Contact E-mail:"
        '
        'LMAI
        '
        Me.LMAI.AutoEllipsis = True
        Me.LMAI.BackColor = System.Drawing.Color.White
        Me.LMAI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LMAI.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LMAI.ForeColor = System.Drawing.Color.DimGray
        Me.LMAI.Location = New System.Drawing.Point(156, 198)
        Me.LMAI.Name = "LMAI"
        Me.LMAI.Size = New System.Drawing.Size(264, 16)
        Me.LMAI.TabIndex = 2704
        Me.LMAI.Text = "nordic@beldanix.example"
        '
        'pLogo
        '
        Me.pLogo.Location = New System.Drawing.Point(12, 12)
        Me.pLogo.Name = "pLogo"
        Me.pLogo.Size = New System.Drawing.Size(64, 64)
        Me.pLogo.TabIndex = 2925
        Me.pLogo.TabStop = False
        Me.pLogo.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(90, 24)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(330, 36)
        Me.Label4.TabIndex = 2924
        Me.Label4.Text = "About CalvaVex Creative Studio"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(344, 378)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(78, 24)
        Me.bClose.TabIndex = 0
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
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
        'bActivate
        '
        Me.bActivate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bActivate.Location = New System.Drawing.Point(216, 378)
        Me.bActivate.Name = "bActivate"
        Me.bActivate.Size = New System.Drawing.Size(114, 24)
        Me.bActivate.TabIndex = 3
        Me.bActivate.Text = "Activate"
        Me.bActivate.UseVisualStyleBackColor = True
        '
        'BlockTip
        '
        Me.BlockTip.OwnerDraw = True
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 413)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.bActivate)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.pLogo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label78)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.LHOM)
        Me.Controls.Add(Me.Label72)
        Me.Controls.Add(Me.LC03)
        Me.Controls.Add(Me.LC04)
        Me.Controls.Add(Me.Label73)
        Me.Controls.Add(Me.LMAI)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "About..."
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMPL.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents LHOM As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents LC03 As System.Windows.Forms.Label
    Friend WithEvents LC04 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents LMAI As System.Windows.Forms.Label
    Friend WithEvents pLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bActivate As System.Windows.Forms.Button
    Friend WithEvents BlockTip As System.Windows.Forms.ToolTip
End Class
