Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Class cLive

    ''' <summary>
    ''' The Windows Forms timer raises Tick on the UI thread, so TimerProgress can update frmMain's
    ''' tray icon directly. LiveUpdateCheck arms it only after the updater has been launched.
    ''' </summary>
    Dim TimerOf As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Holds the space-separated, upper-cased denied entries from the last result, e.g. "ABC XY ".
    ''' Whenever it is rebuilt it is pushed to Guardian.UpdateDeniedFunction.
    ''' </summary>
    Public LiveUpdateDenied As String = ""
    ''' <summary>
    ''' Collects "Blacklist=&lt;entry&gt;" lines, each ending in vbCrLf, for entries that matched
    ''' Guardian.CommunityCode. This class only ever appends to it, so repeated checks or loads can
    ''' repeat lines.
    ''' </summary>
    Public LiveUpdateBlack As String = ""
    ''' <summary>
    ''' Acts as the re-entry guard. LiveUpdateCheck sets it, and only TimerProgress clears it, after
    ''' reading the result file; while it stays True, further checks return at once.
    ''' </summary>
    Public LiveUpdateWorking As Boolean = False
    ''' <summary>
    ''' Copied from LiveUpdateCheck's argument. When it is True and no newer version is found,
    ''' TimerProgress shows a message box with the current version.
    ''' </summary>
    Dim SendAnswer As Boolean = False

    Public Sub New()
        Try
            Cursor.Current = Cursors.WaitCursor

            ' The handler is attached once here, and Enabled stays False, so nothing polls until
            ' LiveUpdateCheck starts a check.
            AddHandler TimerOf.Tick, AddressOf TimerProgress
            TimerOf.Enabled = False

            SendAnswer = False

            Cursor.Current = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Starts a check by running the external updater from the startup folder, then polls for the
    ''' result file it leaves in the temp folder. AnswerOf asks for explicit feedback even when the
    ''' program is already current.
    ''' </summary>
    Public Sub LiveUpdateCheck(AnswerOf As Boolean)
        On Error Resume Next

        ' Allows only one check at a time.
        Select Case LiveUpdateWorking
            Case False
                LiveUpdateWorking = True
            Case True
                Exit Sub
        End Select

        Dim FileFull As String = Path.GetTempPath() + "\XK1F61.dat"
        ' GetTempPath already ends in a separator, so the concatenation gives a doubled backslash.
        ' Replace, starting at position 1, collapses every "\\" to "\".
        FileFull = Replace(FileFull, "\\", "\", 1)

        ' Removes any leftover result so the timer cannot mistake an old file for this run's
        ' answer.
        Select Case File.Exists(FileFull)
            Case True
                File.Delete(FileFull)
        End Select

        SendAnswer = AnswerOf

        Dim FileLive As String = Application.StartupPath + "\CalvaVexUpdate.exe"
        ' If the updater is not present, the timer is never armed and LiveUpdateWorking stays
        ' True.
        Select Case File.Exists(FileLive)
            Case True
                Process.Start(FileLive)

                'timer for file state
                TimerOf.Interval = 3000
                ' Tick fires 3000 ms later, and TimerProgress disables the timer whether or not
                ' the file has appeared. The updater therefore has a single 3-second window.
                TimerOf.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Saves the denied and blacklist state. It writes plaintext to the shared temp path, encrypts
    ''' it into LiveUpdate.txt under the application-data folder, then removes the plaintext. It
    ''' must run after TimerProgress has deleted the updater's result, because both use the same
    ''' temp file name.
    ''' </summary>
    Private Sub LiveUpdateSave()
        Try
            Dim FolderOf As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Beldanix\Creative Studio"
            Select Case Directory.Exists(FolderOf)
                Case False
                    Directory.CreateDirectory(FolderOf)
            End Select

            Dim FileFull As String = FolderOf + "\LiveUpdate.txt"
            Dim FileTemp As String = Path.GetTempPath() + "\XK1F61.dat"

            Dim FileNum As String = FreeFile()
            FileOpen(FileNum, FileTemp, OpenMode.Output)
            ' The whole denied list goes on one Denied line; LiveUpdateOpen splits on "=", so the
            ' space-separated list comes back as a single value.
            Print(FileNum, "Denied" + "=" + LiveUpdateDenied + vbCrLf)
            ' LiveUpdateBlack already ends each line with vbCrLf, so this adds a blank line. The
            ' reader skips it because an empty key matches no case.
            Print(FileNum, LiveUpdateBlack + vbCrLf)
            FileClose(FileNum)

            Guardian.UpdateDeniedFunction = LiveUpdateDenied
            ' CopyOf False and DeleteOf True mean: encrypt the temp file over FileFull, then
            ' delete the temp file.
            ChromaEncrypt("901890", FileFull, FileTemp, False, True)

            Select Case File.Exists(FileTemp)
                Case True
                    File.Delete(FileTemp)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restores state saved by LiveUpdateSave. It decrypts LiveUpdate.txt to the temp path,
    ''' rebuilds LiveUpdateDenied and LiveUpdateBlack from it, deletes the plaintext, and warns
    ''' through the tray icon if a blacklisted entry matches. It returns quietly when no saved file
    ''' exists.
    ''' </summary>
    Public Sub LiveUpdateOpen()
        Try
            Dim FolderOf As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Beldanix\Creative Studio"
            Select Case Directory.Exists(FolderOf)
                Case False
                    Directory.CreateDirectory(FolderOf)
            End Select

            Dim FileFull As String = FolderOf + "\LiveUpdate.txt"
            Dim FileTemp As String = Path.GetTempPath() + "\XK1F61.dat"

            Select Case File.Exists(FileFull)
                Case False
                    Exit Sub
            End Select

            ' Any error inside ChromaDecrypt just moves on to its next statement, so the temp file
            ' may be missing, partial or empty. The existence checks and the reading loop below
            ' work with whatever is there.
            ChromaDecrypt("901890", FileFull, FileTemp)

            Select Case File.Exists(FileTemp)
                Case False
                    Exit Sub
            End Select

            Dim LineOf As String
            Dim SplitOf() As String
            Dim FileNum As String

            Dim VariableOf As String
            Dim ValueOf As String

            Dim BlackRead As Boolean = False
            Dim BlackWord As String = ""

            Select Case File.Exists(FileTemp)
                Case True
                    ' Denied is rebuilt from scratch here, while LiveUpdateBlack keeps being
                    ' appended to.
                    LiveUpdateDenied = ""

                    FileNum = FreeFile()
                    FileOpen(FileNum, FileTemp, OpenMode.Input)
                    While Not EOF(FileNum)
                        LineOf = LineInput(FileNum)
                        SplitOf = Split(LineOf, "=")
                        VariableOf = SplitOf(0)
                        Select Case VariableOf
                            Case "Denied"
                                ValueOf = SplitOf(1)
                                Select Case ValueOf
                                    Case ""
                                    Case Else
                                        ' Each value gains a trailing space, so the saved line
                                        ' "Denied=ABC XY " yields "ABC XY  ".
                                        LiveUpdateDenied += SplitOf(1) + " "
                                End Select
                            Case "Blacklist"
                                ValueOf = SplitOf(1)
                                Select Case ValueOf
                                    Case ""
                                    Case Else
                                        ' An entry counts only when Guardian.CommunityGroup of it
                                        ' equals Guardian.CommunityCode.
                                        Select Case Guardian.CommunityGroup(SplitOf(1), False)
                                            Case Guardian.CommunityCode
                                                BlackRead = True
                                                LiveUpdateBlack += "Blacklist=" + SplitOf(1) + vbCrLf
                                        End Select
                                End Select
                        End Select
                    End While
                    FileClose(FileNum)
            End Select

            Select Case File.Exists(FileTemp)
                Case True
                    File.Delete(FileTemp)
            End Select

            Guardian.UpdateDeniedFunction = LiveUpdateDenied

            ' BlackWord is never set in this method, so the balloon text begins with just a line
            ' break.
            Select Case BlackRead
                Case True
                    Application.DoEvents()
                    Guardian.ApplicationProvide = 0

                    frmMain.TrayIcon.BalloonTipTitle = "Invalid Registration Code..."
                    frmMain.TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                    frmMain.TrayIcon.BalloonTipText = vbCrLf + BlackWord + "The Registration Code you have entered is blacklisted!" + vbCrLf + "If you have bought this product then please contact us..." + vbCrLf + vbCrLf + mLang.I10210A
                    frmMain.TrayIcon.ShowBalloonTip(10000)

                    Application.DoEvents()
            End Select

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Re-checks the stored blacklist without reading the file. It returns True and shows the
    ''' warning only when LiveUpdateBlack is non-empty, the saved file exists, and LiveUpdateBlack
    ''' contains the code; any error returns False.
    ''' </summary>
    Private Function LiveUpdatePoint() As Object
        Try
            Dim FileFull As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Beldanix\Creative Studio" + "\LiveUpdate.txt"
            Dim Blacklist As Boolean = False

            Select Case LiveUpdateBlack
                Case Is = ""
                Case Else
                    Select Case File.Exists(FileFull)
                        Case True
                            ' The readers compare Guardian.CommunityGroup of each entry, but this
                            ' line tests whether the raw stored text contains
                            ' Guardian.CommunityCode as a substring.
                            Select Case LiveUpdateBlack.Contains(Guardian.CommunityCode)
                                Case True
                                    Blacklist = True

                                    Dim BlackWord As String = ""

                                    Application.DoEvents()
                                    Guardian.ApplicationProvide = 0

                                    frmMain.TrayIcon.BalloonTipTitle = "Invalid Registration Code..."
                                    frmMain.TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                                    frmMain.TrayIcon.BalloonTipText = vbCrLf + BlackWord + "The Registration Code you have entered is blacklisted!" + vbCrLf + "If you have bought this product then please contact us..." + vbCrLf + vbCrLf + mLang.I10210A
                                    frmMain.TrayIcon.ShowBalloonTip(10000)

                                    Application.DoEvents()
                            End Select
                    End Select
            End Select

            Return Blacklist
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Timer handler that reads the updater's key=value result file, saves the new state and clears
    ''' the guard. It then shows the blacklist warning and stops, or the new-version balloon and
    ''' stops. Otherwise it shows the optional up-to-date box followed by any notification text.
    ''' </summary>
    Private Sub TimerProgress()
        On Error Resume Next

        Dim FileTemp As String = Path.GetTempPath() + "\XK1F61.dat"
        FileTemp = Replace(FileTemp, "\\", "\", 1)

        ' If the file is missing on the first tick, polling stops and LiveUpdateWorking stays
        ' True.
        Select Case File.Exists(FileTemp)
            Case False
                TimerOf.Enabled = False
                Exit Sub
        End Select

        ' Stopping the timer before the read keeps further ticks from re-entering while MsgBox or
        ' DoEvents pumps messages.
        TimerOf.Enabled = False

        Dim LineOf As String
        Dim SplitOf() As String
        Dim FileNum As String

        Dim VariableOf As String
        Dim ValueOf As String

        Dim lineupdate As Boolean = False

        Dim v1_Version_New As String = ""
        Dim v2_Version_Text As String = ""

        Dim v3_DeniedRead As String = ""

        Dim BlackRead As Boolean = False
        Dim BlackWord As String = ""

        Dim NotifyRead As Boolean = False
        Dim NotifyText As String = ""

        FileNum = FreeFile()
        FileOpen(FileNum, FileTemp, OpenMode.Input)
        While Not EOF(FileNum)
            LineOf = LineInput(FileNum)
            ' Splits on "=": "Version=2.1" gives key "Version" and value "2.1", and any text after
            ' a second "=" is dropped.
            SplitOf = Split(LineOf, "=")
            VariableOf = SplitOf(0)
            Select Case VariableOf

                Case "Version"
                    ValueOf = SplitOf(1)
                    Select Case ValueOf
                        Case ""
                        Case Else
                            ' v1_Version_New is set when the running version compares lower than
                            ' the listed value. With several such Version lines, the last one
                            ' wins.
                            Select Case Guardian.ApplicationVersion
                                Case Is < SplitOf(1)
                                    v1_Version_New = SplitOf(1)
                                    lineupdate = True
                            End Select
                    End Select

                Case "VersionText"
                    ValueOf = SplitOf(1)
                    Select Case ValueOf
                        Case ""
                        Case Else
                            v2_Version_Text = SplitOf(1)
                    End Select

                Case "Test"
                    ValueOf = SplitOf(1)
                    Select Case ValueOf
                        Case ""
                        Case Else
                            Select Case Guardian.ApplicationVersion
                                Case Is >= SplitOf(1)
                            End Select
                    End Select

                Case "Denied"
                    ValueOf = SplitOf(1)
                    Select Case ValueOf
                        Case ""
                        Case Else
                            ' Values are joined, each with a trailing space, and upper-cased at
                            ' the end, so "Denied=abc" and "Denied=xy" give "ABC XY ".
                            v3_DeniedRead += SplitOf(1) + " "
                    End Select

                Case "Blacklist"
                    ValueOf = SplitOf(1)
                    Select Case ValueOf
                        Case ""
                        Case Else
                            Select Case SplitOf(1)
                                Case ""
                                Case Else
                                    Select Case Guardian.CommunityGroup(SplitOf(1), False)
                                        Case Guardian.CommunityCode
                                            BlackRead = True
                                            LiveUpdateBlack += "Blacklist=" + SplitOf(1) + vbCrLf
                                    End Select
                            End Select
                    End Select

                Case "BlackText"
                    ValueOf = SplitOf(1)
                    Select Case ValueOf
                        Case ""
                        Case Else
                            ' Only the last non-empty BlackText is kept, and it is placed ahead of
                            ' the fixed blacklist message.
                            BlackWord = SplitOf(1)
                    End Select

                Case "NotifyText"
                    ValueOf = SplitOf(1)
                    Select Case ValueOf
                        Case ""
                        Case Else
                            NotifyRead = True
                            NotifyText = SplitOf(1)
                    End Select

            End Select

        End While
        FileClose(FileNum)

        ' The file is deleted here because LiveUpdateSave reuses this path for its plaintext
        ' staging.
        File.Delete(FileTemp)

        LiveUpdateDenied = UCase(v3_DeniedRead)

        LiveUpdateSave()
        Guardian.UpdateDeniedFunction = LiveUpdateDenied
        ' Clearing the guard here lets the next LiveUpdateCheck run.
        LiveUpdateWorking = False

        ' The blacklist takes priority, so the update, up-to-date and notification messages are
        ' all skipped.
        Select Case BlackRead
            Case True
                Application.DoEvents()
                Guardian.ApplicationProvide = 0

                frmMain.TrayIcon.BalloonTipTitle = "Invalid Registration Code..."
                frmMain.TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                frmMain.TrayIcon.BalloonTipText = vbCrLf + BlackWord + "The Registration Code you have entered is blacklisted!" + vbCrLf + "If you have bought this product then please contact us..." + vbCrLf + vbCrLf + mLang.I10210A
                frmMain.TrayIcon.ShowBalloonTip(10000)

                Application.DoEvents()

                Exit Sub
        End Select

        Select Case lineupdate
            Case True
                Application.DoEvents()

                frmMain.TrayIcon.BalloonTipTitle = mLang.I10180A
                frmMain.TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                ' The version text is followed directly by the new version with no separator, e.g.
                ' "Version " plus "2.1".
                frmMain.TrayIcon.BalloonTipText = vbCrLf + mLang.I10190A + vbCrLf + v2_Version_Text + v1_Version_New + vbCrLf + vbCrLf + mLang.I10210A
                frmMain.TrayIcon.ShowBalloonTip(10000)

                Application.DoEvents()

                ' A pending update also suppresses the NotifyText balloon.
                Exit Sub
            Case False
                Select Case SendAnswer
                    Case True
                        MsgBox(mLang.I10040A + " " + Guardian.ApplicationVersion, MsgBoxStyle.Information, "CalvaVex Creative Studio")
                End Select
        End Select

        Select Case NotifyRead
            Case True
                Application.DoEvents()

                frmMain.TrayIcon.BalloonTipTitle = mLang.I10200A
                frmMain.TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                frmMain.TrayIcon.BalloonTipText = vbCrLf + NotifyText + vbCrLf + vbCrLf + mLang.I10210A
                frmMain.TrayIcon.ShowBalloonTip(10000)

                Application.DoEvents()
            Case False
                File.Delete(FileTemp)
        End Select

    End Sub

    ''' <summary>
    ''' Encrypts TempFile into FileName with Rijndael; FileMode.Create replaces FileName's contents.
    ''' The word is padded to at least 8 characters with '*', and its UTF-16 bytes serve as both key
    ''' and IV. A 6-character word thus gives 16 bytes: a 128-bit key and an IV matching the default
    ''' 128-bit block. ChromaDecrypt must derive the same bytes.
    ''' </summary>
    Private Sub ChromaEncrypt(ByVal WordOf As String, _
                              ByVal FileName As String, _
                              ByVal TempFile As String, _
                              ByVal CopyOf As Boolean, _
                              ByVal DeleteOf As Boolean)

        ' Any failure skips to the next statement, so callers never see an error.
        On Error Resume Next
        Dim EncryptOk As Boolean = File.Exists(FileName)

        Dim FileReadOf As New FileStream(TempFile, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
        Dim FileWriteOf As New FileStream(FileName, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite)

        Dim CryptOf As New System.Security.Cryptography.RijndaelManaged

        Dim WordOF1 As Byte() = New System.Text.UnicodeEncoding().GetBytes(WordOf.PadRight(8, "*"c))
        Dim crStreamOf As New CryptoStream(FileWriteOf, CryptOf.CreateEncryptor(WordOF1, WordOF1), CryptoStreamMode.Write)

        Dim pByte As Integer
        While True
            pByte = FileReadOf.ReadByte()
            If pByte = -1 Then Exit While
            crStreamOf.WriteByte(CByte(pByte))
        End While

        FileReadOf.Close()
        ' Closing crStreamOf flushes the final padded block into FileWriteOf and closes it, so it
        ' has to come before any separate close of the output.
        crStreamOf.Close()
        FileWriteOf.Close()

        ' With CopyOf, the temp file is then moved onto FileName after clearing FileName's
        ' attributes.
        Select Case CopyOf
            Case True
                Select Case File.Exists(TempFile)
                    Case True
                        File.SetAttributes(FileName, FileAttributes.Normal)
                        File.Move(TempFile, FileName)
                End Select
        End Select

        Select Case DeleteOf
            Case True
                Select Case File.Exists(TempFile)
                    Case True
                        File.Delete(TempFile)
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Reverses ChromaEncrypt. It deletes any old TempFile, then streams the decrypted bytes of
    ''' FileName into it, deriving the key and IV the same way.
    ''' </summary>
    Private Sub ChromaDecrypt(ByVal WordOf As String, _
                              ByVal FileName As String, _
                              ByVal TempFile As String)

        On Error Resume Next
        Dim DecryptOK As Boolean = File.Exists(TempFile)

        Select Case DecryptOK
            Case True
                File.Delete(TempFile)
        End Select

        Dim WordOF1 As Byte() = New System.Text.UnicodeEncoding().GetBytes(WordOf.PadRight(8, "*"c))
        Dim FileReadOf As New FileStream(FileName, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
        Dim FileWriteOf As New FileStream(TempFile, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite)

        Dim CryptOf As New RijndaelManaged
        ' Reading decrypts block by block, and padding is checked at the final block. There a
        ' wrong word or damaged file raises an error that On Error Resume Next passes over,
        ' leaving TempFile incomplete.
        Dim crStreamOf As New CryptoStream(FileReadOf, CryptOf.CreateDecryptor(WordOF1, WordOF1), CryptoStreamMode.Read)

        Dim pByte As Integer
        While True
            pByte = crStreamOf.ReadByte()
            If pByte = -1 Then Exit While
            FileWriteOf.WriteByte(CByte(pByte))
        End While

        FileWriteOf.Close()
        crStreamOf.Close()
        FileReadOf.Close()

    End Sub

End Class
