Partial Public Class frmText
    Inherits MetroFramework.Forms.MetroForm

    Dim FixWidth As Integer = 150
    Dim FixHeight As Integer = 20
    Public HelpInterface As Boolean = True

    Dim CodeOf As Integer = 0
    Dim TextFileName As String = ""

    Dim DesignTextWorking As Boolean = False

    Public TextFind As String = "" ' Text to find
    Public TextReplace As String = "" ' Text to replace
    Public TextAnswer As Boolean = False ' Checking if answer is yes
    Dim TextStartIndex As Integer = 0 ' Text search starting index (Defautl is from first position)
    Dim TextCaseIndex As Integer = 0 ' Text search match casing (0 is biverse) - 1 is match and 2 is do not match

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only on an explicit Dispose, and only if the designer created a container; the
            ' finalizer path must not touch managed objects.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs even if releasing components throws, so the base form is always disposed.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
