<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.PIMAGE = New System.Windows.Forms.PictureBox()
        Me.lstFiles = New System.Windows.Forms.ListBox()
        Me.bDir = New System.Windows.Forms.Button()
        Me.MENFI = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectDirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveProjectAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteThisFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveMeAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bExit = New System.Windows.Forms.Button()
        Me.bFile = New System.Windows.Forms.Button()
        Me.CMPL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PIMAGE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MENFI.SuspendLayout()
        Me.CMPL.SuspendLayout()
        Me.SuspendLayout()
        '
        'PIMAGE
        '
        Me.PIMAGE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PIMAGE.BackColor = System.Drawing.Color.White
        Me.PIMAGE.Location = New System.Drawing.Point(12, 60)
        Me.PIMAGE.Name = "PIMAGE"
        Me.PIMAGE.Size = New System.Drawing.Size(570, 432)
        Me.PIMAGE.TabIndex = 0
        Me.PIMAGE.TabStop = False
        '
        'lstFiles
        '
        Me.lstFiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstFiles.BackColor = System.Drawing.Color.White
        Me.lstFiles.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstFiles.ForeColor = System.Drawing.Color.Black
        Me.lstFiles.FormattingEnabled = True
        Me.lstFiles.Location = New System.Drawing.Point(600, 60)
        Me.lstFiles.Name = "lstFiles"
        Me.lstFiles.Size = New System.Drawing.Size(222, 429)
        Me.lstFiles.TabIndex = 3
        '
        'bDir
        '
        Me.bDir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bDir.ForeColor = System.Drawing.Color.Black
        Me.bDir.Location = New System.Drawing.Point(558, 518)
        Me.bDir.Name = "bDir"
        Me.bDir.Size = New System.Drawing.Size(162, 24)
        Me.bDir.TabIndex = 1
        Me.bDir.Text = "Select Directory"
        Me.bDir.UseVisualStyleBackColor = True
        '
        'MENFI
        '
        Me.MENFI.BackColor = System.Drawing.Color.White
        Me.MENFI.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MENFI.Location = New System.Drawing.Point(20, 60)
        Me.MENFI.Name = "MENFI"
        Me.MENFI.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MENFI.Size = New System.Drawing.Size(794, 24)
        Me.MENFI.TabIndex = 3
        Me.MENFI.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFileToolStripMenuItem, Me.SelectDirectoryToolStripMenuItem, Me.ToolStripMenuItem2, Me.SaveProjectAsToolStripMenuItem, Me.OpenProjectToolStripMenuItem, Me.ToolStripMenuItem4, Me.DeleteThisFileToolStripMenuItem, Me.SaveMeAsToolStripMenuItem, Me.ToolStripMenuItem3, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenFileToolStripMenuItem
        '
        Me.OpenFileToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.OpenFileToolStripMenuItem.Name = "OpenFileToolStripMenuItem"
        Me.OpenFileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenFileToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.OpenFileToolStripMenuItem.Text = "Select File..."
        '
        'SelectDirectoryToolStripMenuItem
        '
        Me.SelectDirectoryToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.SelectDirectoryToolStripMenuItem.Name = "SelectDirectoryToolStripMenuItem"
        Me.SelectDirectoryToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.SelectDirectoryToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.SelectDirectoryToolStripMenuItem.Text = "Select Directory"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(195, 6)
        '
        'SaveProjectAsToolStripMenuItem
        '
        Me.SaveProjectAsToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.SaveProjectAsToolStripMenuItem.Name = "SaveProjectAsToolStripMenuItem"
        Me.SaveProjectAsToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.SaveProjectAsToolStripMenuItem.Text = "Save Project as..."
        '
        'OpenProjectToolStripMenuItem
        '
        Me.OpenProjectToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.OpenProjectToolStripMenuItem.Name = "OpenProjectToolStripMenuItem"
        Me.OpenProjectToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.OpenProjectToolStripMenuItem.Text = "Open This Project"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(195, 6)
        '
        'DeleteThisFileToolStripMenuItem
        '
        Me.DeleteThisFileToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteThisFileToolStripMenuItem.Name = "DeleteThisFileToolStripMenuItem"
        Me.DeleteThisFileToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.DeleteThisFileToolStripMenuItem.Text = "Delete This Project"
        '
        'SaveMeAsToolStripMenuItem
        '
        Me.SaveMeAsToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.SaveMeAsToolStripMenuItem.Name = "SaveMeAsToolStripMenuItem"
        Me.SaveMeAsToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.SaveMeAsToolStripMenuItem.Text = "Save Studio Viewer as"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(195, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'bExit
        '
        Me.bExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bExit.ForeColor = System.Drawing.Color.Black
        Me.bExit.Location = New System.Drawing.Point(732, 518)
        Me.bExit.Name = "bExit"
        Me.bExit.Size = New System.Drawing.Size(80, 24)
        Me.bExit.TabIndex = 0
        Me.bExit.Text = "Exit"
        Me.bExit.UseVisualStyleBackColor = True
        '
        'bFile
        '
        Me.bFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bFile.ForeColor = System.Drawing.Color.Black
        Me.bFile.Location = New System.Drawing.Point(384, 518)
        Me.bFile.Name = "bFile"
        Me.bFile.Size = New System.Drawing.Size(162, 24)
        Me.bFile.TabIndex = 2
        Me.bFile.Text = "Select File"
        Me.bFile.UseVisualStyleBackColor = True
        '
        'CMPL
        '
        Me.CMPL.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.CMPL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToClipboardToolStripMenuItem})
        Me.CMPL.Name = "CMPD"
        Me.CMPL.Size = New System.Drawing.Size(214, 26)
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyToClipboardToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.CopyToClipboardToolStripMenuItem.Text = "Copy to Clipboard"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 562)
        Me.ContextMenuStrip = Me.CMPL
        Me.Controls.Add(Me.bFile)
        Me.Controls.Add(Me.bExit)
        Me.Controls.Add(Me.bDir)
        Me.Controls.Add(Me.lstFiles)
        Me.Controls.Add(Me.PIMAGE)
        Me.Controls.Add(Me.MENFI)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MENFI
        Me.MinimumSize = New System.Drawing.Size(700, 500)
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Style = MetroFramework.MetroColorStyle.Black
        Me.Text = "CalvaVex Studio Viewer v1.0.8.0"
        CType(Me.PIMAGE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MENFI.ResumeLayout(False)
        Me.MENFI.PerformLayout()
        Me.CMPL.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PIMAGE As System.Windows.Forms.PictureBox
    Friend WithEvents lstFiles As System.Windows.Forms.ListBox
    Friend WithEvents bDir As System.Windows.Forms.Button
    Friend WithEvents MENFI As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectDirectoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bExit As System.Windows.Forms.Button
    Friend WithEvents bFile As System.Windows.Forms.Button
    Friend WithEvents CMPL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveProjectAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveMeAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteThisFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator

End Class
