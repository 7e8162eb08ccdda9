Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports MetroFramework
Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Runtime.InteropServices.Marshal
Imports Cratic
Imports GrafS
Imports System.Drawing.Printing.PrintDocument
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm
End Class
