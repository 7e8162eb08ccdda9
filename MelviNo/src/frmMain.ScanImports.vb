Imports System
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.Windows.Forms
Imports MetroFramework
Imports System.Drawing.Printing
Imports CalvaVex
Imports System.Data.OleDb
Imports System.Drawing.Imaging

Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports WIA
Imports System.Runtime.InteropServices.Marshal


Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm
End Class
