<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uSideview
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
        Me.PAEN = New System.Windows.Forms.Panel()
        Me.PTEM = New System.Windows.Forms.PictureBox()
        Me.TmFocus = New System.Windows.Forms.Timer(Me.components)
        Me.TmScroll = New System.Windows.Forms.Timer(Me.components)
        Me.PAEN.SuspendLayout()
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PAEN
        '
        Me.PAEN.BackColor = System.Drawing.Color.White
        Me.PAEN.Controls.Add(Me.PTEM)
        Me.PAEN.Location = New System.Drawing.Point(6, 6)
        Me.PAEN.Name = "PAEN"
        Me.PAEN.Size = New System.Drawing.Size(48, 54)
        Me.PAEN.TabIndex = 2729
        '
        'PTEM
        '
        Me.PTEM.BackColor = System.Drawing.Color.White
        Me.PTEM.Location = New System.Drawing.Point(6, 6)
        Me.PTEM.Name = "PTEM"
        Me.PTEM.Size = New System.Drawing.Size(30, 30)
        Me.PTEM.TabIndex = 2691
        Me.PTEM.TabStop = False
        '
        'TmFocus
        '
        '
        'TmScroll
        '
        '
        'uSideview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PAEN)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "uSideview"
        Me.Size = New System.Drawing.Size(67, 75)
        Me.PAEN.ResumeLayout(False)
        CType(Me.PTEM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PAEN As System.Windows.Forms.Panel
    Friend WithEvents PTEM As System.Windows.Forms.PictureBox
    Friend WithEvents TmFocus As System.Windows.Forms.Timer
    Public WithEvents TmScroll As System.Windows.Forms.Timer

End Class
