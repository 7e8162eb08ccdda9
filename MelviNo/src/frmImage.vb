' Designer-side half of a MetroFramework form that declares its controls and the fields holding
' image copies, default colour channel values, undo and zoom state. The constructor builds the
' controls through InitializeComponent, and Dispose frees the component container before the base
' form.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Imports System.Drawing.Text
Imports System.ComponentModel
Imports System.Text.RegularExpressions.Regex

Imports System.Security.Permissions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImage
    Inherits MetroFramework.Forms.MetroForm

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; each field stays Nothing until
    ''' InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents bClose1 As System.Windows.Forms.Button
    Friend WithEvents bClose2 As System.Windows.Forms.Button
    Friend WithEvents bClose4 As System.Windows.Forms.Button
    Friend WithEvents bClose5 As System.Windows.Forms.Button
    Friend WithEvents bClose3 As System.Windows.Forms.Button
    Friend WithEvents IMGP As System.Windows.Forms.PictureBox
    Friend WithEvents PCOLOR As System.Windows.Forms.PictureBox
    Friend WithEvents TXRF As System.Windows.Forms.TextBox
    Friend WithEvents TXFA As System.Windows.Forms.TextBox
    Friend WithEvents bColor As System.Windows.Forms.Button
    Friend WithEvents ChkFade As System.Windows.Forms.CheckBox
    Friend WithEvents TmCheck As System.Windows.Forms.Timer
    Friend WithEvents UATR As uScroll
    Friend WithEvents LATR As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents ChkReflection As System.Windows.Forms.CheckBox
    Friend WithEvents bColor1 As System.Windows.Forms.Button

    ''' <summary>
    ''' TempImage and UsingImage are Public, so code outside the form can read or replace them,
    ''' while BackupImage is private.
    ''' </summary>
    Dim BackupImage As Image
    Public TempImage As Image
    Public UsingImage As Image

    Dim TextObject As Integer = 0
    Dim ImageObject As Integer = 0

    Dim UpdateWorking As Boolean = False

    ''' <summary>
    ''' Red, green and blue all start at 180, a mid grey; alpha starts at 255, fully opaque on the
    ''' usual 0–255 scale.
    ''' </summary>
    Dim ColorRed As Integer = 180
    Dim ColorGreen As Integer = 180
    Dim ColorBlue As Integer = 180
    Dim ColorAlpha As Single = 255
    Dim ColorHue As Integer = 180
    Dim ColorSaturation As Integer = 100
    Dim ColorLightness As Integer = 100

    Dim SingleReflection As Integer = 180
    Dim SingleRotate As Integer = 180


    Dim ImageSize As Integer = 100
    Public UndoIndex As Integer = 0
    Dim _UndoBase As UndoBase


    Dim ImageFileName As String = ""
    Dim ImageFilter As Integer = 4

    Dim FirstUndoPoint As Boolean = True
    Dim ZoomValue As Integer = 0
    Dim TabSelected As Integer = 1

    ''' <summary>
    ''' InitializeComponent must run first, before anything touches the WithEvents controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is freed only on an explicit Dispose call, not from a finalizer, and
            ' is skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
