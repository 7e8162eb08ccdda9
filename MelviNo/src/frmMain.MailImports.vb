Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal
Imports System.IO, System.Text
Imports Cratic

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

End Class
