<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWatermark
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
        Me.TXPR = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PCOA = New System.Windows.Forms.PictureBox()
        Me.pLogo = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.bAccept = New System.Windows.Forms.Button()
        Me.bClose = New System.Windows.Forms.Button()
        Me.CHWG = New System.Windows.Forms.CheckBox()
        Me.CHWP = New System.Windows.Forms.CheckBox()
        Me.CHCA = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.bLogo = New System.Windows.Forms.Button()
        Me.CMPL.SuspendLayout()
        CType(Me.PCOA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TXPR
        '
        Me.TXPR.BackColor = System.Drawing.Color.White
        Me.TXPR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.TXPR.Location = New System.Drawing.Point(132, 90)
        Me.TXPR.MaxLength = 256
        Me.TXPR.Name = "TXPR"
        Me.TXPR.Size = New System.Drawing.Size(336, 22)
        Me.TXPR.TabIndex = 2
        Me.TXPR.Text = "Type Your Watermark Text"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(12, 90)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(108, 22)
        Me.Label14.TabIndex = 2866
        Me.Label14.Text = "Watermark Text:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'PCOA
        '
        Me.PCOA.BackColor = System.Drawing.Color.White
        Me.PCOA.Location = New System.Drawing.Point(474, 90)
        Me.PCOA.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PCOA.Name = "PCOA"
        Me.PCOA.Size = New System.Drawing.Size(21, 21)
        Me.PCOA.TabIndex = 2917
        Me.PCOA.TabStop = False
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
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(90, 24)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(378, 36)
        Me.Label4.TabIndex = 2927
        Me.Label4.Text = "Watermark your best pictures before putting them on the web."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bAccept
        '
        Me.bAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAccept.Location = New System.Drawing.Point(333, 277)
        Me.bAccept.Name = "bAccept"
        Me.bAccept.Size = New System.Drawing.Size(78, 24)
        Me.bAccept.TabIndex = 1
        Me.bAccept.Text = "Ok"
        Me.bAccept.UseVisualStyleBackColor = True
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(423, 277)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(78, 24)
        Me.bClose.TabIndex = 0
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'CHWG
        '
        Me.CHWG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHWG.Location = New System.Drawing.Point(132, 138)
        Me.CHWG.Name = "CHWG"
        Me.CHWG.Size = New System.Drawing.Size(336, 18)
        Me.CHWG.TabIndex = 3
        Me.CHWG.Text = "Use Watermark as generelt settings"
        Me.CHWG.UseVisualStyleBackColor = True
        '
        'CHWP
        '
        Me.CHWP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHWP.Location = New System.Drawing.Point(132, 156)
        Me.CHWP.Name = "CHWP"
        Me.CHWP.Size = New System.Drawing.Size(336, 18)
        Me.CHWP.TabIndex = 4
        Me.CHWP.Text = "Use Watermark only on this project"
        Me.CHWP.UseVisualStyleBackColor = True
        '
        'CHCA
        '
        Me.CHCA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.CHCA.Location = New System.Drawing.Point(132, 174)
        Me.CHCA.Name = "CHCA"
        Me.CHCA.Size = New System.Drawing.Size(336, 18)
        Me.CHCA.TabIndex = 5
        Me.CHCA.Text = "Draw only Watermark Cross"
        Me.CHCA.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(132, 216)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(336, 30)
        Me.Label5.TabIndex = 2931
        Me.Label5.Text = "Protect your images with watermark."
        '
        'bLogo
        '
        Me.bLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bLogo.Location = New System.Drawing.Point(132, 277)
        Me.bLogo.Name = "bLogo"
        Me.bLogo.Size = New System.Drawing.Size(189, 24)
        Me.bLogo.TabIndex = 6
        Me.bLogo.Text = "Change logo context"
        Me.bLogo.UseVisualStyleBackColor = True
        '
        'frmWatermark
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 314)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.bLogo)
        Me.Controls.Add(Me.bAccept)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pLogo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CHCA)
        Me.Controls.Add(Me.CHWP)
        Me.Controls.Add(Me.CHWG)
        Me.Controls.Add(Me.TXPR)
        Me.Controls.Add(Me.PCOA)
        Me.Controls.Add(Me.Label14)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWatermark"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.CMPL.ResumeLayout(False)
        CType(Me.PCOA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TXPR As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PCOA As System.Windows.Forms.PictureBox
    Friend WithEvents pLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents bAccept As System.Windows.Forms.Button
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents CHWG As System.Windows.Forms.CheckBox
    Friend WithEvents CHWP As System.Windows.Forms.CheckBox
    Friend WithEvents CHCA As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents bLogo As System.Windows.Forms.Button
End Class
