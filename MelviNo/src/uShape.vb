' Declares the designer-side part of a user control: menu item and separator fields, the editing
' state fields, the constructor and disposal. The constructor runs InitializeComponent before
' anything else in the control. Disposal releases the designer's component container only on an
' explicit Dispose call. The Composing and Modify fields, and PointStitchSize, are Public so other
' code can read and change them directly.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class uShape
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these items' events; replacing an item
    ''' at runtime moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents SP17ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SP18ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FreehandConnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StitchSizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StitchSize2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StitchSize4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StitchSize6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StitchSize8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StitchSize10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StitchSize12ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StitchSize14ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StitchSize16ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StitchSize18ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StitchSize20ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyPointToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PastePointToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FreehandAddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SP19ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Public HelpInterface As Boolean = True
    Private LocationBase As New Collection
    ''' <summary>
    ''' Starts at -1, which is outside any zero-based index.
    ''' </summary>
    Private BodyIndex As Integer = -1
    Private BodyWidth As Integer = 40
    Private BodyHeight As Integer = 55
    Private ScrollNavigation As Integer = -1
    Public ComposingMenu As Integer = -1
    Private ComposingBody As Integer = 33
    ''' <summary>
    ''' These collections are created with the control, so they are never Nothing unless code
    ''' assigns that.
    ''' </summary>
    Public ComposingBase As New Collection
    Public ComposingIndex As Integer = -1
    Public ComposingKey As String = "None"
    Public ComposingDrag As Integer = 0
    Public ModifyBase As New Collection
    Public PointStitchSize As Integer = 8

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents fields stay Nothing until it sets
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if components.Dispose throws.
        Try
            ' When disposing is False, the call is from finalization, so managed components are
            ' left alone and only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
