' Lets the user choose a languages text file, preselecting the current one if it exists in the
' Languages folder under the startup path. A confirmed choice is stored, automatic language
' selection is turned off and applied, and the main form's release timer is started.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Module mLang

    Public Sub OpenLanguagesFile()
        Dim PathName, FileName As String

        ' Errors are skipped, so the timer at the end still starts even if an earlier step fails.
        On Error Resume Next

        frmMain.PreventMouse = True

        PathName = Application.StartupPath & "\Languages\" & LanguagesFile
        FileName = Path.GetFileName(PathName)
        FileName = Left(FileName, Len(FileName) - 0)

        Dim dlgloader As New OpenFileDialog
        With dlgloader
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Languages File (*.txt)|*.txt"

            Select Case True
                Case File.Exists(PathName)
                    .InitialDirectory = Path.GetDirectoryName(PathName)
                    .FileName = FileName
                Case Else
                    .InitialDirectory = Application.StartupPath & "\Languages\"
                    .FileName = ""
            End Select
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                FileName = Path.GetFileName(.FileName)
                FileName = Left(FileName, Len(.FileName) - 0)
                ' Only the bare name is kept, and the next call rebuilds its path under the
                ' Languages folder.
                LanguagesFile = FileName
                LanguagesAuto = False
                AutoLanguages(LanguagesAuto)
                Application.DoEvents()
            End If
        End With
        dlgloader.Dispose()

        ' A timer that is already running is left alone rather than restarted.
        If frmMain.TmRelease.Enabled = False Then
            frmMain.TmRelease.Interval = 500
            frmMain.TmRelease.Enabled = True
        End If

    End Sub

End Module
