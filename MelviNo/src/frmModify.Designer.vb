<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModify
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
        Me.LFIC = New System.Windows.Forms.TextBox()
        Me.LFIF = New System.Windows.Forms.TextBox()
        Me.LFIA = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LFID = New System.Windows.Forms.TextBox()
        Me.LFIB = New System.Windows.Forms.TextBox()
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PALLA = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LFIG = New System.Windows.Forms.TextBox()
        Me.UFIF = New MelviNo.uScroll()
        Me.UCheck2 = New MelviNo.uCheck()
        Me.UFIA = New MelviNo.uScroll()
        Me.UFIC = New MelviNo.uScroll()
        Me.UFIB = New MelviNo.uScroll()
        Me.UFID = New MelviNo.uScroll()
        Me.UFIE = New MelviNo.uScroll()
        Me.bClose = New System.Windows.Forms.Button()
        Me.pLogo = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CMPL.SuspendLayout()
        CType(Me.PALLA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LFIC
        '
        Me.LFIC.BackColor = System.Drawing.Color.White
        Me.LFIC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LFIC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LFIC.Location = New System.Drawing.Point(204, 206)
        Me.LFIC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LFIC.MaxLength = 3
        Me.LFIC.Name = "LFIC"
        Me.LFIC.Size = New System.Drawing.Size(24, 15)
        Me.LFIC.TabIndex = 5
        Me.LFIC.Text = "0"
        Me.LFIC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LFIF
        '
        Me.LFIF.BackColor = System.Drawing.Color.White
        Me.LFIF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LFIF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LFIF.Location = New System.Drawing.Point(204, 110)
        Me.LFIF.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LFIF.MaxLength = 3
        Me.LFIF.Name = "LFIF"
        Me.LFIF.Size = New System.Drawing.Size(24, 15)
        Me.LFIF.TabIndex = 1
        Me.LFIF.Text = "0"
        Me.LFIF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LFIA
        '
        Me.LFIA.BackColor = System.Drawing.Color.White
        Me.LFIA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LFIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LFIA.Location = New System.Drawing.Point(204, 170)
        Me.LFIA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LFIA.MaxLength = 3
        Me.LFIA.Name = "LFIA"
        Me.LFIA.Size = New System.Drawing.Size(24, 15)
        Me.LFIA.TabIndex = 3
        Me.LFIA.Text = "0"
        Me.LFIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.AutoEllipsis = True
        Me.Label35.BackColor = System.Drawing.Color.White
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(90, 150)
        Me.Label35.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(112, 16)
        Me.Label35.TabIndex = 2688
        Me.Label35.Text = "Left Top:"
        '
        'Label21
        '
        Me.Label21.AutoEllipsis = True
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(90, 90)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(112, 16)
        Me.Label21.TabIndex = 2694
        Me.Label21.Text = "Trigonometri:"
        '
        'Label36
        '
        Me.Label36.AutoEllipsis = True
        Me.Label36.BackColor = System.Drawing.Color.White
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(234, 186)
        Me.Label36.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(112, 16)
        Me.Label36.TabIndex = 2691
        Me.Label36.Text = "Right Bottom:"
        '
        'Label22
        '
        Me.Label22.AutoEllipsis = True
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(90, 186)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(112, 16)
        Me.Label22.TabIndex = 2690
        Me.Label22.Text = "Left Bottom:"
        '
        'Label34
        '
        Me.Label34.AutoEllipsis = True
        Me.Label34.BackColor = System.Drawing.Color.White
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(234, 150)
        Me.Label34.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(112, 16)
        Me.Label34.TabIndex = 2689
        Me.Label34.Text = "Right Top:"
        '
        'LFID
        '
        Me.LFID.BackColor = System.Drawing.Color.White
        Me.LFID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LFID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LFID.Location = New System.Drawing.Point(348, 206)
        Me.LFID.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LFID.MaxLength = 3
        Me.LFID.Name = "LFID"
        Me.LFID.Size = New System.Drawing.Size(24, 15)
        Me.LFID.TabIndex = 6
        Me.LFID.Text = "0"
        Me.LFID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LFIB
        '
        Me.LFIB.BackColor = System.Drawing.Color.White
        Me.LFIB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LFIB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LFIB.Location = New System.Drawing.Point(348, 170)
        Me.LFIB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LFIB.MaxLength = 3
        Me.LFIB.Name = "LFIB"
        Me.LFIB.Size = New System.Drawing.Size(24, 15)
        Me.LFIB.TabIndex = 4
        Me.LFIB.Text = "0"
        Me.LFIB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        'PALLA
        '
        Me.PALLA.BackColor = System.Drawing.Color.White
        Me.PALLA.Location = New System.Drawing.Point(174, 144)
        Me.PALLA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PALLA.Name = "PALLA"
        Me.PALLA.Size = New System.Drawing.Size(16, 16)
        Me.PALLA.TabIndex = 2701
        Me.PALLA.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(234, 90)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 2843
        Me.Label1.Text = "Trigonometri:"
        '
        'LFIG
        '
        Me.LFIG.BackColor = System.Drawing.Color.White
        Me.LFIG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LFIG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LFIG.Location = New System.Drawing.Point(348, 110)
        Me.LFIG.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LFIG.MaxLength = 3
        Me.LFIG.Name = "LFIG"
        Me.LFIG.Size = New System.Drawing.Size(24, 15)
        Me.LFIG.TabIndex = 2
        Me.LFIG.Text = "0"
        Me.LFIG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UFIF
        '
        Me.UFIF.BackColor = System.Drawing.Color.White
        Me.UFIF.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UFIF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UFIF.Location = New System.Drawing.Point(234, 108)
        Me.UFIF.Name = "UFIF"
        Me.UFIF.ScrollSet = 0!
        Me.UFIF.Size = New System.Drawing.Size(112, 16)
        Me.UFIF.TabIndex = 2844
        '
        'UCheck2
        '
        Me.UCheck2.AlignCode = 0
        Me.UCheck2.BackColor = System.Drawing.Color.White
        Me.UCheck2.Checked = False
        Me.UCheck2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UCheck2.Location = New System.Drawing.Point(90, 228)
        Me.UCheck2.Name = "UCheck2"
        Me.UCheck2.Size = New System.Drawing.Size(112, 13)
        Me.UCheck2.TabIndex = 2687
        Me.UCheck2.Title = "Followup"
        Me.UCheck2.Visible = False
        '
        'UFIA
        '
        Me.UFIA.BackColor = System.Drawing.Color.White
        Me.UFIA.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UFIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UFIA.Location = New System.Drawing.Point(90, 168)
        Me.UFIA.Name = "UFIA"
        Me.UFIA.ScrollSet = 0!
        Me.UFIA.Size = New System.Drawing.Size(112, 16)
        Me.UFIA.TabIndex = 2696
        '
        'UFIC
        '
        Me.UFIC.BackColor = System.Drawing.Color.White
        Me.UFIC.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UFIC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UFIC.Location = New System.Drawing.Point(90, 204)
        Me.UFIC.Name = "UFIC"
        Me.UFIC.ScrollSet = 0!
        Me.UFIC.Size = New System.Drawing.Size(112, 16)
        Me.UFIC.TabIndex = 2697
        '
        'UFIB
        '
        Me.UFIB.BackColor = System.Drawing.Color.White
        Me.UFIB.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UFIB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UFIB.Location = New System.Drawing.Point(234, 168)
        Me.UFIB.Name = "UFIB"
        Me.UFIB.ScrollSet = 0!
        Me.UFIB.Size = New System.Drawing.Size(112, 16)
        Me.UFIB.TabIndex = 2698
        '
        'UFID
        '
        Me.UFID.BackColor = System.Drawing.Color.White
        Me.UFID.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UFID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UFID.Location = New System.Drawing.Point(234, 204)
        Me.UFID.Name = "UFID"
        Me.UFID.ScrollSet = 0!
        Me.UFID.Size = New System.Drawing.Size(112, 16)
        Me.UFID.TabIndex = 2699
        '
        'UFIE
        '
        Me.UFIE.BackColor = System.Drawing.Color.White
        Me.UFIE.Font = New System.Drawing.Font("Segoe UI", 8.75!)
        Me.UFIE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.UFIE.Location = New System.Drawing.Point(90, 108)
        Me.UFIE.Name = "UFIE"
        Me.UFIE.ScrollSet = 0!
        Me.UFIE.Size = New System.Drawing.Size(112, 16)
        Me.UFIE.TabIndex = 2700
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(323, 259)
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
        Me.pLogo.TabIndex = 2929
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
        Me.Label4.Size = New System.Drawing.Size(294, 36)
        Me.Label4.TabIndex = 2928
        Me.Label4.Text = "Change Trigonometry for the shape."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmModify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(415, 293)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pLogo)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.UFIB)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.LFIA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.UFID)
        Me.Controls.Add(Me.LFID)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.LFIB)
        Me.Controls.Add(Me.UFIE)
        Me.Controls.Add(Me.PALLA)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.UFIF)
        Me.Controls.Add(Me.LFIG)
        Me.Controls.Add(Me.LFIC)
        Me.Controls.Add(Me.UCheck2)
        Me.Controls.Add(Me.UFIA)
        Me.Controls.Add(Me.LFIF)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.UFIC)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModify"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.CMPL.ResumeLayout(False)
        CType(Me.PALLA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LFIC As System.Windows.Forms.TextBox
    Friend WithEvents LFIF As System.Windows.Forms.TextBox
    Friend WithEvents LFIA As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents UFIA As MelviNo.uScroll
    Friend WithEvents UFIC As MelviNo.uScroll
    Friend WithEvents UFIB As MelviNo.uScroll
    Friend WithEvents UFID As MelviNo.uScroll
    Friend WithEvents UFIE As MelviNo.uScroll
    Friend WithEvents LFID As System.Windows.Forms.TextBox
    Friend WithEvents LFIB As System.Windows.Forms.TextBox
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PALLA As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UFIF As MelviNo.uScroll
    Friend WithEvents LFIG As System.Windows.Forms.TextBox
    Friend WithEvents UCheck2 As MelviNo.uCheck
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents pLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
