' Loads the program's language file and refreshes the user interface to match it. When AutoOf is
' True, the file is chosen from the current culture's LCID. When AutoOf is False, the file already
' named in LanguagesFile is reloaded. The file is read from the Languages folder under the startup
' path. The tooltips, texts and three main-form controls are then refreshed.
Imports System
Imports System.IO
Imports System.Windows.Forms
Partial Module mLang

    Public Sub AutoLanguages(ByVal AutoOf As Boolean)
        ' A failed load or refresh call is skipped, and the remaining steps still run.
        On Error Resume Next
        Select Case AutoOf
            Case True
                ' Only four culture IDs get their own file. Any other culture loads English.txt
                ' without first checking that it exists.
                Select Case Application.CurrentCulture.LCID
                    Case "1030"
                        LanguagesFile = "Danish.txt"
                        ' The Then branch is empty, so only a missing localized file changes the
                        ' choice to English.txt.
                        If File.Exists(Application.StartupPath & "\Languages\" & LanguagesFile) Then
                        Else
                            LanguagesFile = "English.txt"
                        End If
                        LoadLanguages(Application.StartupPath & "\Languages\" & LanguagesFile)
                    Case "1031"
                        LanguagesFile = "Deutsch.txt"
                        If File.Exists(Application.StartupPath & "\Languages\" & LanguagesFile) Then
                        Else
                            LanguagesFile = "English.txt"
                        End If
                        LoadLanguages(Application.StartupPath & "\Languages\" & LanguagesFile)
                    Case "1053"
                        LanguagesFile = "Swedish.txt"
                        If File.Exists(Application.StartupPath & "\Languages\" & LanguagesFile) Then
                        Else
                            LanguagesFile = "English.txt"
                        End If
                        LoadLanguages(Application.StartupPath & "\Languages\" & LanguagesFile)
                    Case "2068"
                        LanguagesFile = "Norwegian.txt"
                        If File.Exists(Application.StartupPath & "\Languages\" & LanguagesFile) Then
                        Else
                            LanguagesFile = "English.txt"
                        End If
                        LoadLanguages(Application.StartupPath & "\Languages\" & LanguagesFile)
                    Case Else
                        LanguagesFile = "English.txt"
                        LoadLanguages(Application.StartupPath & "\Languages\" & LanguagesFile)
                End Select
            Case False
                ' LanguagesFile must already hold a file name before this path is taken.
                LoadLanguages(Application.StartupPath & "\Languages\" & LanguagesFile)
        End Select
        ' Once the strings are loaded, the tooltips and texts are rebuilt, and pDRAW, PPSD and
        ' PPSS are invalidated so they repaint.
        TooltipLoad()
        ShowLanguages()
        frmMain.ToolTipHelp(Guardian.ShowHelpInterface)
        frmMain.ToolTipGetText()
        frmMain.pDRAW.Invalidate()
        frmMain.PPSD.Invalidate()
        frmMain.PPSS.Invalidate()
    End Sub

End Module
