Imports GrafS.modGraphicsLayers
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports MetroFramework
Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports GrafS.frmImageHandler
Imports System.Runtime.InteropServices.Marshal
Imports GrafS.modMain
Imports Cratic
Imports GrafS.ColorSpace
Imports GrafS
Imports System.Drawing.Printing.PrintDocument
Imports GrafS.Filters
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm
End Class
