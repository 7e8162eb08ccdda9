<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPaper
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
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LOTD = New System.Windows.Forms.TextBox()
        Me.LOTC = New System.Windows.Forms.TextBox()
        Me.COPS = New System.Windows.Forms.ComboBox()
        Me.COPW = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.COPT = New System.Windows.Forms.ComboBox()
        Me.COPH = New System.Windows.Forms.ComboBox()
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.COEG = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pLogo = New System.Windows.Forms.PictureBox()
        Me.bClose = New System.Windows.Forms.Button()
        Me.bAccept = New System.Windows.Forms.Button()
        Me.bNew = New System.Windows.Forms.Button()
        Me.cByScreen = New System.Windows.Forms.CheckBox()
        Me.PSCL = New System.Windows.Forms.PictureBox()
        Me.cAutoFind = New System.Windows.Forms.CheckBox()
        Me.bWizard = New System.Windows.Forms.Button()
        Me.CMPL.SuspendLayout()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSCL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoEllipsis = True
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(18, 216)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(102, 22)
        Me.Label8.TabIndex = 2692
        Me.Label8.Text = "Height:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoEllipsis = True
        Me.Label24.BackColor = System.Drawing.Color.White
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(18, 186)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(102, 22)
        Me.Label24.TabIndex = 2691
        Me.Label24.Text = "Width:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LOTD
        '
        Me.LOTD.BackColor = System.Drawing.Color.White
        Me.LOTD.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LOTD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LOTD.Location = New System.Drawing.Point(138, 216)
        Me.LOTD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LOTD.MaxLength = 4
        Me.LOTD.Name = "LOTD"
        Me.LOTD.Size = New System.Drawing.Size(72, 22)
        Me.LOTD.TabIndex = 8
        Me.LOTD.Text = "0"
        Me.LOTD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LOTC
        '
        Me.LOTC.BackColor = System.Drawing.Color.White
        Me.LOTC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LOTC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.LOTC.Location = New System.Drawing.Point(138, 186)
        Me.LOTC.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LOTC.MaxLength = 4
        Me.LOTC.Name = "LOTC"
        Me.LOTC.Size = New System.Drawing.Size(72, 22)
        Me.LOTC.TabIndex = 6
        Me.LOTC.Text = "0"
        Me.LOTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'COPS
        '
        Me.COPS.BackColor = System.Drawing.Color.White
        Me.COPS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.COPS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.COPS.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.COPS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.COPS.FormattingEnabled = True
        Me.COPS.Location = New System.Drawing.Point(138, 120)
        Me.COPS.Name = "COPS"
        Me.COPS.Size = New System.Drawing.Size(336, 21)
        Me.COPS.TabIndex = 5
        '
        'COPW
        '
        Me.COPW.BackColor = System.Drawing.Color.White
        Me.COPW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.COPW.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.COPW.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.COPW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.COPW.FormattingEnabled = True
        Me.COPW.Location = New System.Drawing.Point(222, 188)
        Me.COPW.Name = "COPW"
        Me.COPW.Size = New System.Drawing.Size(90, 21)
        Me.COPW.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(18, 120)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 22)
        Me.Label1.TabIndex = 2907
        Me.Label1.Text = "Size:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(18, 84)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 22)
        Me.Label2.TabIndex = 2909
        Me.Label2.Text = "Preset:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'COPT
        '
        Me.COPT.BackColor = System.Drawing.Color.White
        Me.COPT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.COPT.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.COPT.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.COPT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.COPT.FormattingEnabled = True
        Me.COPT.Location = New System.Drawing.Point(138, 84)
        Me.COPT.Name = "COPT"
        Me.COPT.Size = New System.Drawing.Size(336, 21)
        Me.COPT.TabIndex = 4
        '
        'COPH
        '
        Me.COPH.BackColor = System.Drawing.Color.White
        Me.COPH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.COPH.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.COPH.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.COPH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.COPH.FormattingEnabled = True
        Me.COPH.Location = New System.Drawing.Point(222, 218)
        Me.COPH.Name = "COPH"
        Me.COPH.Size = New System.Drawing.Size(90, 21)
        Me.COPH.TabIndex = 9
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
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(18, 276)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 22)
        Me.Label3.TabIndex = 2911
        Me.Label3.Text = "Edge Type:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'COEG
        '
        Me.COEG.BackColor = System.Drawing.Color.White
        Me.COEG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.COEG.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.COEG.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.COEG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.COEG.FormattingEnabled = True
        Me.COEG.Location = New System.Drawing.Point(138, 276)
        Me.COEG.Name = "COEG"
        Me.COEG.Size = New System.Drawing.Size(336, 21)
        Me.COEG.TabIndex = 10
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
        Me.Label4.Size = New System.Drawing.Size(384, 36)
        Me.Label4.TabIndex = 2920
        Me.Label4.Text = "Choose a page size for the document from the Page Size drop-down list."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(138, 312)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(336, 30)
        Me.Label5.TabIndex = 2921
        Me.Label5.Text = "Choose a frame for the document from the drop-down list."
        '
        'pLogo
        '
        Me.pLogo.Location = New System.Drawing.Point(12, 12)
        Me.pLogo.Name = "pLogo"
        Me.pLogo.Size = New System.Drawing.Size(64, 64)
        Me.pLogo.TabIndex = 2923
        Me.pLogo.TabStop = False
        Me.pLogo.Visible = False
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(432, 342)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(71, 24)
        Me.bClose.TabIndex = 0
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'bAccept
        '
        Me.bAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAccept.Location = New System.Drawing.Point(348, 343)
        Me.bAccept.Name = "bAccept"
        Me.bAccept.Size = New System.Drawing.Size(71, 24)
        Me.bAccept.TabIndex = 1
        Me.bAccept.Text = "Ok"
        Me.bAccept.UseVisualStyleBackColor = True
        '
        'bNew
        '
        Me.bNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bNew.Location = New System.Drawing.Point(264, 343)
        Me.bNew.Name = "bNew"
        Me.bNew.Size = New System.Drawing.Size(72, 24)
        Me.bNew.TabIndex = 2
        Me.bNew.Text = "New"
        Me.bNew.UseVisualStyleBackColor = True
        '
        'cByScreen
        '
        Me.cByScreen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.cByScreen.Location = New System.Drawing.Point(138, 150)
        Me.cByScreen.Name = "cByScreen"
        Me.cByScreen.Size = New System.Drawing.Size(336, 22)
        Me.cByScreen.TabIndex = 5
        Me.cByScreen.Text = "Set by your Screen Resolution."
        Me.cByScreen.UseVisualStyleBackColor = True
        '
        'PSCL
        '
        Me.PSCL.BackColor = System.Drawing.Color.White
        Me.PSCL.Location = New System.Drawing.Point(486, 276)
        Me.PSCL.Name = "PSCL"
        Me.PSCL.Size = New System.Drawing.Size(16, 22)
        Me.PSCL.TabIndex = 2941
        Me.PSCL.TabStop = False
        '
        'cAutoFind
        '
        Me.cAutoFind.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cAutoFind.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.cAutoFind.Location = New System.Drawing.Point(138, 252)
        Me.cAutoFind.Name = "cAutoFind"
        Me.cAutoFind.Size = New System.Drawing.Size(336, 22)
        Me.cAutoFind.TabIndex = 2942
        Me.cAutoFind.Text = "Auto Find Edge"
        Me.cAutoFind.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cAutoFind.UseVisualStyleBackColor = True
        '
        'bWizard
        '
        Me.bWizard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bWizard.Location = New System.Drawing.Point(138, 344)
        Me.bWizard.Name = "bWizard"
        Me.bWizard.Size = New System.Drawing.Size(114, 24)
        Me.bWizard.TabIndex = 3
        Me.bWizard.Text = "Show Wizard..."
        Me.bWizard.UseVisualStyleBackColor = True
        '
        'frmPaper
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 383)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.bWizard)
        Me.Controls.Add(Me.bNew)
        Me.Controls.Add(Me.COPT)
        Me.Controls.Add(Me.bAccept)
        Me.Controls.Add(Me.PSCL)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pLogo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.COEG)
        Me.Controls.Add(Me.LOTD)
        Me.Controls.Add(Me.COPS)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.COPW)
        Me.Controls.Add(Me.LOTC)
        Me.Controls.Add(Me.COPH)
        Me.Controls.Add(Me.cByScreen)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cAutoFind)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPaper"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Paper..."
        Me.CMPL.ResumeLayout(False)
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSCL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents LOTD As System.Windows.Forms.TextBox
    Friend WithEvents LOTC As System.Windows.Forms.TextBox
    Friend WithEvents COPS As System.Windows.Forms.ComboBox
    Friend WithEvents COPW As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents COPT As System.Windows.Forms.ComboBox
    Friend WithEvents COPH As System.Windows.Forms.ComboBox
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents COEG As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pLogo As System.Windows.Forms.PictureBox
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents bAccept As System.Windows.Forms.Button
    Friend WithEvents bNew As System.Windows.Forms.Button
    Friend WithEvents cByScreen As System.Windows.Forms.CheckBox
    Friend WithEvents PSCL As System.Windows.Forms.PictureBox
    Friend WithEvents cAutoFind As System.Windows.Forms.CheckBox
    Friend WithEvents bWizard As System.Windows.Forms.Button

End Class
