' Partial Windows Forms user control that disposes its designer component container, declares the
' menu items it reacts to, and keeps public and private state fields for the rest of the class.
' The constructor runs InitializeComponent first, so the control's parts exist before any other
' code touches them.
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class uStyle : Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base UserControl dispose itself even if disposing the
        ' component container throws.
        Try
            ' The container is only disposed on an explicit Dispose call (disposing True), not
            ' from finalization. The null check covers the case where no container was ever
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these items. Assigning a new item to one of these
    ''' fields moves its handlers to the new item.
    ''' </summary>
    Friend WithEvents SH41ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH42ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH39ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH43ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FabricPatternToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH44ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH45ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH46ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowTwinColorboxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SH47ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CircleTextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SquareTextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StripeTextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoneTextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HeartTextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StarTextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextureSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextureFromImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TransparentBackgroundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Variables"
    Public AsTwinColorbox As Boolean = False
    Public HelpInterface As Boolean = True
    ''' <summary>
    ''' This is a Microsoft.VisualBasic.Collection, so its indexes start at 1, not 0. The same holds
    ''' for VariantBase, VariantImages and VariantColors.
    ''' </summary>
    Private LocationBase As New Collection()
    Private BodyIndex As Integer = -1
    Private BodyWidth As Integer = 28
    Private BodyHeight As Integer = 28
    Private ScrollNavigation As Integer = -1
    Private CheckIndex As Integer = -99
    Private StyleFile As String = ""
    Public VariantUpgrade As Boolean = False
    Public VariantVersion As String = "1.0.12"
    Public VariantFile As String = "02AST.efcs"
    ''' <summary>
    ''' VariantBase and VariantImages are public, and each is created once here. Outside code that
    ''' replaces them swaps the whole collection shared with this control.
    ''' </summary>
    Public VariantBase As Collection = New Collection()
    Public VariantWorking As Boolean = False
    Public VariantMenu As Integer = 2
    Public VariantIndex As Integer = -1
    Public VariantImages As Collection = New Collection()
    Private VariantColors As Collection = New Collection()
#End Region

    ''' <summary>
    ''' InitializeComponent must run before anything else in the constructor. Until it does, the
    ''' WithEvents menu item fields stay Nothing and their handlers are not attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
