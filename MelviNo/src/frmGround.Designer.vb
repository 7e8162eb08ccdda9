<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGround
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
        Me.TXXC = New System.Windows.Forms.TextBox()
        Me.TXYC = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TXWC = New System.Windows.Forms.TextBox()
        Me.TXHC = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TmUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UOSA = New MelviNo.uScroll()
        Me.UOSB = New MelviNo.uScroll()
        Me.UOSD = New MelviNo.uScroll()
        Me.UOSC = New MelviNo.uScroll()
        Me.pLogo = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.bClose = New System.Windows.Forms.Button()
        Me.CHAU = New System.Windows.Forms.CheckBox()
        Me.CMPL.SuspendLayout()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TXXC
        '
        Me.TXXC.BackColor = System.Drawing.Color.White
        Me.TXXC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXXC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXXC.Location = New System.Drawing.Point(270, 102)
        Me.TXXC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TXXC.MaxLength = 5
        Me.TXXC.Name = "TXXC"
        Me.TXXC.Size = New System.Drawing.Size(30, 15)
        Me.TXXC.TabIndex = 1
        Me.TXXC.Text = "0"
        Me.TXXC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXYC
        '
        Me.TXYC.BackColor = System.Drawing.Color.White
        Me.TXYC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXYC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXYC.Location = New System.Drawing.Point(270, 126)
        Me.TXYC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TXYC.MaxLength = 5
        Me.TXYC.Name = "TXYC"
        Me.TXYC.Size = New System.Drawing.Size(30, 15)
        Me.TXYC.TabIndex = 2
        Me.TXYC.Text = "0"
        Me.TXYC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoEllipsis = True
        Me.Label30.BackColor = System.Drawing.Color.White
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(18, 102)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(132, 13)
        Me.Label30.TabIndex = 2677
        Me.Label30.Text = "X"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoEllipsis = True
        Me.Label29.BackColor = System.Drawing.Color.White
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(18, 126)
        Me.Label29.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(132, 13)
        Me.Label29.TabIndex = 2678
        Me.Label29.Text = "Y"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TXWC
        '
        Me.TXWC.BackColor = System.Drawing.Color.White
        Me.TXWC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXWC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXWC.Location = New System.Drawing.Point(270, 150)
        Me.TXWC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TXWC.MaxLength = 5
        Me.TXWC.Name = "TXWC"
        Me.TXWC.Size = New System.Drawing.Size(30, 15)
        Me.TXWC.TabIndex = 3
        Me.TXWC.Text = "0"
        Me.TXWC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXHC
        '
        Me.TXHC.BackColor = System.Drawing.Color.White
        Me.TXHC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TXHC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXHC.Location = New System.Drawing.Point(270, 174)
        Me.TXHC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TXHC.MaxLength = 5
        Me.TXHC.Name = "TXHC"
        Me.TXHC.Size = New System.Drawing.Size(30, 15)
        Me.TXHC.TabIndex = 4
        Me.TXHC.Text = "0"
        Me.TXHC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(18, 150)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 13)
        Me.Label1.TabIndex = 2682
        Me.Label1.Text = "W"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(18, 174)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 13)
        Me.Label2.TabIndex = 2683
        Me.Label2.Text = "H"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TmUpdate
        '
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
        'UOSA
        '
        Me.UOSA.BackColor = System.Drawing.Color.White
        Me.UOSA.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UOSA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UOSA.Location = New System.Drawing.Point(156, 102)
        Me.UOSA.Name = "UOSA"
        Me.UOSA.ScrollSet = 0!
        Me.UOSA.Size = New System.Drawing.Size(112, 16)
        Me.UOSA.TabIndex = 2691
        '
        'UOSB
        '
        Me.UOSB.BackColor = System.Drawing.Color.White
        Me.UOSB.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UOSB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UOSB.Location = New System.Drawing.Point(156, 126)
        Me.UOSB.Name = "UOSB"
        Me.UOSB.ScrollSet = 0!
        Me.UOSB.Size = New System.Drawing.Size(112, 16)
        Me.UOSB.TabIndex = 2692
        '
        'UOSD
        '
        Me.UOSD.BackColor = System.Drawing.Color.White
        Me.UOSD.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UOSD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UOSD.Location = New System.Drawing.Point(156, 174)
        Me.UOSD.Name = "UOSD"
        Me.UOSD.ScrollSet = 0!
        Me.UOSD.Size = New System.Drawing.Size(112, 16)
        Me.UOSD.TabIndex = 2690
        '
        'UOSC
        '
        Me.UOSC.BackColor = System.Drawing.Color.White
        Me.UOSC.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UOSC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UOSC.Location = New System.Drawing.Point(156, 150)
        Me.UOSC.Name = "UOSC"
        Me.UOSC.ScrollSet = 0!
        Me.UOSC.Size = New System.Drawing.Size(112, 16)
        Me.UOSC.TabIndex = 2689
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
        Me.Label4.Size = New System.Drawing.Size(282, 36)
        Me.Label4.TabIndex = 2933
        Me.Label4.Text = "Change settings for background image."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(289, 236)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(78, 24)
        Me.bClose.TabIndex = 0
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'CHAU
        '
        Me.CHAU.Checked = True
        Me.CHAU.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHAU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHAU.Location = New System.Drawing.Point(12, 240)
        Me.CHAU.Name = "CHAU"
        Me.CHAU.Size = New System.Drawing.Size(144, 18)
        Me.CHAU.TabIndex = 2935
        Me.CHAU.Text = "Autosize"
        Me.CHAU.UseVisualStyleBackColor = True
        '
        'frmGround
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(379, 271)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.pLogo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.CHAU)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.UOSA)
        Me.Controls.Add(Me.UOSD)
        Me.Controls.Add(Me.UOSC)
        Me.Controls.Add(Me.TXXC)
        Me.Controls.Add(Me.UOSB)
        Me.Controls.Add(Me.TXYC)
        Me.Controls.Add(Me.TXHC)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TXWC)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGround"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.CMPL.ResumeLayout(False)
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TXXC As System.Windows.Forms.TextBox
    Friend WithEvents TXYC As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TXWC As System.Windows.Forms.TextBox
    Friend WithEvents TXHC As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents UOSD As MelviNo.uScroll
    Friend WithEvents UOSC As MelviNo.uScroll
    Friend WithEvents UOSB As MelviNo.uScroll
    Friend WithEvents UOSA As MelviNo.uScroll
    Friend WithEvents TmUpdate As System.Windows.Forms.Timer
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents CHAU As System.Windows.Forms.CheckBox
End Class
