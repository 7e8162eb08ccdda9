' Declares a nested enumeration naming no direction, four edges and four corners.
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    Public Enum ResizeDirection
        ''' <summary>
        ''' None takes the value zero, so it is the default for unassigned variables.
        ''' </summary>
        None
        Left
        TopLeft
        Top
        TopRight
        Right
        BottomRight
        Bottom
        BottomLeft
    End Enum

End Class
