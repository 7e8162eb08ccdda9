' Stand-in for the MetroFramework UI library, which no package registry here serves.
' It holds only the members the project's forms use: MetroForm is a plain Form whose
' Metro properties are kept and otherwise ignored.
Namespace MetroFramework

    Public Enum MetroColorStyle
        [Default]
        Black
    End Enum

    Namespace Forms

        Public Enum MetroFormShadowType
            None
            AeroShadow
        End Enum

        Public Class MetroForm
            Inherits System.Windows.Forms.Form

            Public Property ShadowType As MetroFormShadowType = MetroFormShadowType.None
            Public Property DisplayHeader As Boolean = True
            Public Property Resizable As Boolean = True
            Public Property Style As MetroColorStyle = MetroColorStyle.Default
        End Class

    End Namespace

End Namespace
