<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNag
    Inherits MetroFramework.Forms.MetroForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNag))
        Me.pLogo = New System.Windows.Forms.PictureBox()
        Me.TmClose = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TmOpacity = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.XLIC = New System.Windows.Forms.TextBox()
        Me.XLIA = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.XLIB = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.XLID = New System.Windows.Forms.TextBox()
        Me.XLIN = New System.Windows.Forms.TextBox()
        Me.BlockTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.bActivate = New System.Windows.Forms.Button()
        Me.bBuy = New System.Windows.Forms.Button()
        Me.bClose = New System.Windows.Forms.Button()
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pLogo
        '
        Me.pLogo.BackColor = System.Drawing.Color.White
        Me.pLogo.Location = New System.Drawing.Point(12, 12)
        Me.pLogo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pLogo.Name = "pLogo"
        Me.pLogo.Size = New System.Drawing.Size(64, 64)
        Me.pLogo.TabIndex = 2763
        Me.pLogo.TabStop = False
        Me.pLogo.Visible = False
        '
        'TmClose
        '
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(108, 84)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(478, 72)
        Me.Label1.TabIndex = 2843
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label63
        '
        Me.Label63.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label63.AutoEllipsis = True
        Me.Label63.BackColor = System.Drawing.Color.White
        Me.Label63.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label63.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label63.Location = New System.Drawing.Point(90, 24)
        Me.Label63.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(492, 30)
        Me.Label63.TabIndex = 2842
        Me.Label63.Text = "Thanks for trying CalvaVex Creative Studio!"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoEllipsis = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(108, 432)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(478, 60)
        Me.Label2.TabIndex = 2931
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoEllipsis = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(108, 162)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(478, 84)
        Me.Label3.TabIndex = 2935
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoEllipsis = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(108, 336)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(478, 72)
        Me.Label4.TabIndex = 2936
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'XLIC
        '
        Me.XLIC.BackColor = System.Drawing.Color.White
        Me.XLIC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.XLIC.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XLIC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.XLIC.Location = New System.Drawing.Point(348, 288)
        Me.XLIC.MaxLength = 4
        Me.XLIC.Name = "XLIC"
        Me.XLIC.Size = New System.Drawing.Size(48, 22)
        Me.XLIC.TabIndex = 6
        Me.XLIC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'XLIA
        '
        Me.XLIA.BackColor = System.Drawing.Color.White
        Me.XLIA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.XLIA.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XLIA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.XLIA.Location = New System.Drawing.Point(240, 288)
        Me.XLIA.MaxLength = 3
        Me.XLIA.Name = "XLIA"
        Me.XLIA.Size = New System.Drawing.Size(36, 22)
        Me.XLIA.TabIndex = 4
        Me.XLIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.White
        Me.Label43.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(108, 252)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(126, 16)
        Me.Label43.TabIndex = 2942
        Me.Label43.Text = "Registered to:"
        '
        'XLIB
        '
        Me.XLIB.BackColor = System.Drawing.Color.White
        Me.XLIB.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.XLIB.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XLIB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.XLIB.Location = New System.Drawing.Point(288, 288)
        Me.XLIB.MaxLength = 4
        Me.XLIB.Name = "XLIB"
        Me.XLIB.Size = New System.Drawing.Size(48, 22)
        Me.XLIB.TabIndex = 5
        Me.XLIB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.White
        Me.Label49.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.Label49.Location = New System.Drawing.Point(108, 288)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(126, 16)
        Me.Label49.TabIndex = 2943
        Me.Label49.Text = "License Key:"
        '
        'XLID
        '
        Me.XLID.BackColor = System.Drawing.Color.White
        Me.XLID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.XLID.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XLID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.XLID.Location = New System.Drawing.Point(408, 288)
        Me.XLID.MaxLength = 5
        Me.XLID.Name = "XLID"
        Me.XLID.Size = New System.Drawing.Size(66, 22)
        Me.XLID.TabIndex = 7
        Me.XLID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'XLIN
        '
        Me.XLIN.BackColor = System.Drawing.Color.White
        Me.XLIN.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XLIN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer), CType(CType(11, Byte), Integer))
        Me.XLIN.Location = New System.Drawing.Point(240, 252)
        Me.XLIN.MaxLength = 100
        Me.XLIN.Name = "XLIN"
        Me.XLIN.Size = New System.Drawing.Size(234, 22)
        Me.XLIN.TabIndex = 3
        Me.XLIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BlockTip
        '
        Me.BlockTip.OwnerDraw = True
        '
        'bActivate
        '
        Me.bActivate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bActivate.Location = New System.Drawing.Point(332, 516)
        Me.bActivate.Name = "bActivate"
        Me.bActivate.Size = New System.Drawing.Size(78, 24)
        Me.bActivate.TabIndex = 2
        Me.bActivate.Text = "Activate"
        Me.bActivate.UseVisualStyleBackColor = True
        '
        'bBuy
        '
        Me.bBuy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bBuy.Location = New System.Drawing.Point(422, 516)
        Me.bBuy.Name = "bBuy"
        Me.bBuy.Size = New System.Drawing.Size(78, 24)
        Me.bBuy.TabIndex = 1
        Me.bBuy.Text = "Buy Now"
        Me.bBuy.UseVisualStyleBackColor = True
        '
        'bClose
        '
        Me.bClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bClose.Location = New System.Drawing.Point(512, 516)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(78, 24)
        Me.bClose.TabIndex = 0
        Me.bClose.Text = "Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'frmNag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(604, 552)
        Me.Controls.Add(Me.bActivate)
        Me.Controls.Add(Me.bBuy)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.XLIC)
        Me.Controls.Add(Me.XLIA)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.XLIB)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.XLID)
        Me.Controls.Add(Me.XLIN)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label63)
        Me.Controls.Add(Me.pLogo)
        Me.DisplayHeader = False
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNag"
        Me.Opacity = 0R
        Me.Padding = New System.Windows.Forms.Padding(20, 30, 20, 20)
        Me.Resizable = False
        Me.ShadowType = MetroFramework.Forms.MetroFormShadowType.AeroShadow
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        CType(Me.pLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pLogo As System.Windows.Forms.PictureBox
    Friend WithEvents TmClose As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents TmOpacity As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents XLIC As System.Windows.Forms.TextBox
    Friend WithEvents XLIA As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents XLIB As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents XLID As System.Windows.Forms.TextBox
    Friend WithEvents XLIN As System.Windows.Forms.TextBox
    Friend WithEvents BlockTip As System.Windows.Forms.ToolTip
    Friend WithEvents bActivate As System.Windows.Forms.Button
    Friend WithEvents bBuy As System.Windows.Forms.Button
    Friend WithEvents bClose As System.Windows.Forms.Button
End Class
