Imports System.Net.Mail
Imports MelviNo.CalvaVex
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal
Imports System.IO, System.Text
Imports Cratic
Imports MelviNo.GrafQ

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

End Class
