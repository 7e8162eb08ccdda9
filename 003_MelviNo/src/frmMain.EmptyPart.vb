Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

End Class
