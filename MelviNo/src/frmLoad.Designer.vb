<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoad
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
        Me.LTIT = New System.Windows.Forms.Label()
        Me.LVER = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LTIT
        '
        Me.LTIT.BackColor = System.Drawing.Color.Transparent
        Me.LTIT.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTIT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(41, Byte), Integer))
        Me.LTIT.Location = New System.Drawing.Point(20, 30)
        Me.LTIT.Name = "LTIT"
        Me.LTIT.Size = New System.Drawing.Size(320, 28)
        Me.LTIT.TabIndex = 0
        Me.LTIT.Text = "CalvaVex Creative Studio"
        '
        'LVER
        '
        Me.LVER.BackColor = System.Drawing.Color.Transparent
        Me.LVER.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LVER.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.LVER.Location = New System.Drawing.Point(22, 62)
        Me.LVER.Name = "LVER"
        Me.LVER.Size = New System.Drawing.Size(318, 20)
        Me.LVER.TabIndex = 1
        '
        'frmLoad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(360, 110)
        Me.ControlBox = False
        Me.Controls.Add(Me.LVER)
        Me.Controls.Add(Me.LTIT)
        Me.DisplayHeader = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoad"
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Style = MetroFramework.MetroColorStyle.Black
        Me.Text = "CalvaVex Creative Studio"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LTIT As System.Windows.Forms.Label
    Friend WithEvents LVER As System.Windows.Forms.Label
End Class
