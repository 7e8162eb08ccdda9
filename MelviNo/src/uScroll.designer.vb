<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uScroll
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
        Me.PHOL = New System.Windows.Forms.Panel()
        Me.PSGR = New System.Windows.Forms.PictureBox()
        Me.PSCR = New System.Windows.Forms.PictureBox()
        Me.TmFocus = New System.Windows.Forms.Timer(Me.components)
        Me.TmRelease = New System.Windows.Forms.Timer(Me.components)
        Me.FOCU = New System.Windows.Forms.TextBox()
        Me.PHOL.SuspendLayout()
        CType(Me.PSGR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PSCR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PHOL
        '
        Me.PHOL.BackColor = System.Drawing.Color.White
        Me.PHOL.Controls.Add(Me.PSGR)
        Me.PHOL.Controls.Add(Me.PSCR)
        Me.PHOL.Location = New System.Drawing.Point(6, 12)
        Me.PHOL.Name = "PHOL"
        Me.PHOL.Size = New System.Drawing.Size(100, 8)
        Me.PHOL.TabIndex = 0
        '
        'PSGR
        '
        Me.PSGR.BackColor = System.Drawing.Color.White
        Me.PSGR.Location = New System.Drawing.Point(46, 0)
        Me.PSGR.Name = "PSGR"
        Me.PSGR.Size = New System.Drawing.Size(8, 8)
        Me.PSGR.TabIndex = 1
        Me.PSGR.TabStop = False
        '
        'PSCR
        '
        Me.PSCR.BackColor = System.Drawing.Color.White
        Me.PSCR.Location = New System.Drawing.Point(0, 0)
        Me.PSCR.Name = "PSCR"
        Me.PSCR.Size = New System.Drawing.Size(8, 8)
        Me.PSCR.TabIndex = 0
        Me.PSCR.TabStop = False
        '
        'TmFocus
        '
        '
        'TmRelease
        '
        '
        'FOCU
        '
        Me.FOCU.Location = New System.Drawing.Point(24, 48)
        Me.FOCU.Name = "FOCU"
        Me.FOCU.Size = New System.Drawing.Size(30, 20)
        Me.FOCU.TabIndex = 1
        '
        'uScroll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(81, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Controls.Add(Me.PHOL)
        Me.Controls.Add(Me.FOCU)
        Me.Name = "uScroll"
        Me.Size = New System.Drawing.Size(120, 132)
        Me.PHOL.ResumeLayout(False)
        CType(Me.PSGR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PSCR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PHOL As System.Windows.Forms.Panel
    Friend WithEvents PSCR As System.Windows.Forms.PictureBox
    Friend WithEvents TmFocus As System.Windows.Forms.Timer
    Friend WithEvents PSGR As System.Windows.Forms.PictureBox
    Friend WithEvents TmRelease As System.Windows.Forms.Timer
    Friend WithEvents FOCU As System.Windows.Forms.TextBox

End Class
