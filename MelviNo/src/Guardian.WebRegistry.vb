' Provides helpers for formatting a time, opening mail and web links through the shell,
' downloading files, registering a document type under HKEY_CLASSES_ROOT, and writing or reading
' an encrypted license file. RegistrySetup handles file association: it writes the keys through
' RegistrySave, then reads the process command line through CommandEnvironment, which looks for
' the same print switch that RegistrySave puts in the Print verb. CommunityCreate and
' CommunityCreateAt write Name, Source and Date lines to a temp file and encrypt it. CommunityOpen
' decrypts and parses that file, then sets module-level state such as CommunityName,
' CommunityCode, ApplicationProvide and AccountCount. Most routines use On Error Resume Next or a
' catch-all Try, so a failing step is skipped or reported as False rather than raised.
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography

Imports System.Text

Partial Module Guardian

    ''' <summary>
    ''' Returns an Object holding "HH:MM:SS", optionally followed by a comma and three fraction
    ''' digits. TimeSpan takes whole seconds, so Seconds is converted to an Integer first. For
    ''' example, 3725 gives 1 hour, 2 minutes and 5 seconds, and the text "01:02:05".
    ''' </summary>
    Public Function ConvertSeconds(ByVal Seconds As Single, ByVal ShowMillisecond As Boolean)
        Dim MsgResponse As Boolean = True
        On Error Resume Next

        Dim TimeOf As New TimeSpan(0, 0, Seconds)
        Dim HH As String = TimeOf.Hours
        Dim MM As String = TimeOf.Minutes
        Dim SS As String = TimeOf.Seconds
        Dim Milli As String = Seconds * 1000
        Dim SplitPool() As String
        Dim TimeString As String
        ' A field is padded only when its text has one character, so 5 becomes "05" and 12 stays
        ' as it is.
        Select Case Len(HH)
            Case 1
                HH = "0" + HH
        End Select
        Select Case Len(MM)
            Case 1
                MM = "0" + MM
        End Select
        Select Case Len(SS)
            Case 1
                SS = "0" + SS
        End Select
        ' Keeps the digits after the first comma in the millisecond text, clipped to three
        ' characters.
        SplitPool = Split(Milli, ",")
        Milli = Left(SplitPool(1), 3)
        ' Short digit strings are padded on the right so they still read as a fraction of a
        ' second: "7" becomes "700" and "25" becomes "250".
        Select Case Len(Milli)
            Case 1
                Milli = Milli + "00"
            Case 2
                Milli = Milli + "0"
        End Select
        Milli = Left(Milli, 3)
        TimeString = "00:00:00"
        Select Case ShowMillisecond
            Case False
                TimeString = HH + ":" + MM + ":" + SS
            Case True
                TimeString = HH + ":" + MM + ":" + SS + "," + Milli
        End Select

        Return TimeString
    End Function
    ''' <summary>
    ''' Builds a mailto URI and hands it to the default mail handler through Process.Start,
    ''' returning False only when that call throws. The "mailto:" prefix is added unless the address
    ''' already starts with it in any letter case.
    ''' </summary>
    Public Function WebSendEmail(Optional Address As String = "contact@company.example", Optional Subject As String = "Support", Optional Body As String = "Hi BeldaNix.") As Boolean
        Dim Result As Boolean = True

        Dim Mail As String = Address
        If LCase(Left(Mail, 7)) <> "mailto:" Then Mail = "mailto:" & Mail
        If Subject <> "" Then Mail = Mail & "?subject=" & Subject
        ' Body joins with "?" when no subject was added and with "&" otherwise. With an empty
        ' subject and body "Hi", the result is "mailto:" plus the address plus "?body=Hi".
        If Body <> "" Then
            Mail = Mail & IIf(Subject = "", "?", "&")
            Mail = Mail & "body=" & Body
        End If
        Try
            Process.Start(Mail)
        Catch
            Result = False
        End Try

        Return Result
    End Function
    Public Function EmailValidate(ByVal EmailAddress As String) As Boolean
        On Error Resume Next
        Dim regEx As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim checkEmail As Match = System.Text.RegularExpressions.Regex.Match(EmailAddress, regEx)
        If checkEmail.Success Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Opens Website through Explorer via Shell or through Process.Start, choosing by the form of
    ''' the text. An empty string, or one containing a space, opens nothing.
    ''' </summary>
    Public Sub WebVisitSite(ByVal Website As String)
        Dim MsgResponse As Boolean = True

        On Error Resume Next
        Dim result As Boolean
        Select Case Website
            Case ""

            Case Else
                If Website.Contains(" ") = MsgResponse Then Exit Sub
                result = False
                ' Text starting with lower-case "https" skips all rewriting and keeps result
                ' False, so it goes to Explorer unchanged.
                Select Case Left(Website, 5)
                    Case "https"
                    Case Else
                        Select Case Right(Website, 1)
                            Case "/"
                        End Select
                        ' An ed2k link goes to Process.Start exactly as given, so its registered
                        ' protocol handler opens it.
                        If InStr(1, Website, "ed2k://", CompareMethod.Text) <> 0 Then
                            result = True
                        Else
                            Website = Replace(Website, "//", "")
                            Website = Replace(Website, "http:", "")
                            Website = Replace(Website, "http", "")
                            Select Case Left(Website, 7)
                                Case "http://"
                                Case Else
                                    Website = "http://" & Website
                            End Select
                            ' Any of these substrings, including any "=", sends the address to
                            ' Process.Start instead of Explorer; an address with none of them
                            ' keeps result False.
                            If InStr(1, Website, "php", CompareMethod.Text) <> 0 Then result = True
                            If InStr(1, Website, "asp", CompareMethod.Text) <> 0 Then result = True
                            If InStr(1, Website, "?id=", CompareMethod.Text) <> 0 Then result = True
                            If InStr(1, Website, "=", CompareMethod.Text) <> 0 Then result = True
                        End If
                End Select
                If result = False Then
                    ' NormalNoFocus starts Explorer without taking focus from this window.
                    Shell("EXPLORER " & Website, AppWinStyle.NormalNoFocus)
                Else
                    If result = MsgResponse Then Process.Start(Website)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Downloads SideName to FileName when SaveFile is True, showing the wait cursor on frmMain
    ''' meanwhile. DoEvents lets the cursor change paint before the blocking network calls.
    ''' </summary>
    Public Sub WebDownloadFile(ByVal FileName As String, ByVal SideName As String, ByVal SaveFile As Boolean)
        Dim MsgResponse As Boolean = True
        frmMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()
        Try
            Dim MyWebClient As New System.Net.WebClient()
            Dim MyStream As System.IO.Stream
            Dim MyStreamReader As System.IO.StreamReader
            Dim MyStringBuilder As System.Text.Encoding
            ' OpenRead contacts the address first, so an unreachable address throws here and the
            ' Catch skips both the availability check and the download.
            MyStream = MyWebClient.OpenRead(SideName)
            MyStringBuilder = System.Text.Encoding.GetEncoding("UTF-8")
            MyStreamReader = New System.IO.StreamReader(MyStream, MyStringBuilder)
            ' WebIsAvailable makes a second request; the download also requires the machine to
            ' report a network connection.
            Dim CEKFILE As Boolean = WebIsAvailable(SideName)
            If CEKFILE = MsgResponse Then
                If My.Computer.Network.IsAvailable = MsgResponse Then
                    Select Case SaveFile
                        Case True
                            ' Any existing file is deleted before DownloadFile writes the new
                            ' copy.
                            If File.Exists(FileName) = MsgResponse Then File.Delete(FileName)
                            MyWebClient.DownloadFile(SideName, FileName)
                    End Select
                    MyStreamReader.Close()
                End If
            End If

        Catch ex As System.Exception
            ' The exception is discarded, so callers get no sign of failure and must check
            ' FileName themselves.
            Dim ShowError As System.Exception = ex

        End Try
        ' The Try catches every exception, so this line restores the cursor on every path.
        frmMain.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Returns True when a request to Address gets a response that closes without an exception.
    ''' WebRequest throws for failed connections and, for HTTP, for error status codes, and the
    ''' Catch turns these into False. A string that is not an absolute URI throws from the Uri
    ''' constructor before the Try, so that error reaches the caller.
    ''' </summary>
    Public Function WebIsAvailable(ByVal Address As String) As Boolean
        Dim result As Boolean

        Dim WR As System.Net.WebRequest = System.Net.WebRequest.Create(New System.Uri(Address))
        Try
            WR.GetResponse.Close()
            WR = Nothing
            result = True
        Catch ex As System.Exception
            Dim error1 As System.Exception = ex
            WR = Nothing
            result = False
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Registers the document extension and then checks the command line for a file to open. IconOf
    ''' is used as the icon only when that file exists; otherwise the icon is ProductName.exe in the
    ''' startup folder. The extension is stored in lower case for the registry but passed in upper
    ''' case for command-line matching.
    ''' </summary>
    Public Sub RegistrySetup(ByVal ProductName As String, ByVal AttributeOf As String, Optional ByVal IconOf As String = "Type Filename")
        Dim MsgResponse As Boolean = True
        On Error Resume Next
        Dim IconStore As String = Application.StartupPath & "\" & ProductName & ".exe"
        Select Case File.Exists(IconOf)
            Case MsgResponse
                ' Both branches pass True for UseIconFile, so RegistrySave writes the chosen path
                ' to DefaultIcon rather than taking its own fallback.
                RegistrySave(ProductName, LCase(AttributeOf), MsgResponse, IconOf)
            Case Else
                RegistrySave(ProductName, LCase(AttributeOf), MsgResponse, IconStore)
        End Select
        CommandEnvironment(UCase(AttributeOf))
    End Sub
    ''' <summary>
    ''' Writes the extension key, a ShellNew template, the icon, OpenWith entries for common image
    ''' types and three shell verbs. Writing to HKEY_CLASSES_ROOT normally needs administrator
    ''' rights; under On Error Resume Next a denied write is skipped and the later writes still run.
    ''' </summary>
    Private Sub RegistrySave(ByVal ProductName As String, ByVal AttributeOf As String, ByVal UseIconFile As Boolean, ByVal IconOf As String)
        Dim MsgResponse As Boolean = True
        On Error Resume Next
        My.Computer.Registry.ClassesRoot.CreateSubKey(AttributeOf)
        ' The extension key points to the ProgID ProductName & AttributeOf, so ".xd4" with a
        ' product name of "CalvaVex Creative Studio" gives "CalvaVex Creative Studio.xd4".
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\" & AttributeOf, "", ProductName & AttributeOf, Microsoft.Win32.RegistryValueKind.String)
        ' A ShellNew FileName value makes Explorer's New menu copy the fixed template file from
        ' the Templates folder beside the executable.
        My.Computer.Registry.ClassesRoot.CreateSubKey(AttributeOf & "\ShellNew")
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\" & AttributeOf & "\ShellNew", "FileName", Application.StartupPath & "\Templates\CalvaVex Creative Studio.xd4", Microsoft.Win32.RegistryValueKind.String)
        Select Case UseIconFile
            Case MsgResponse
                ' The ",0" suffix selects the first icon resource in the named file.
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\" & ProductName & AttributeOf & "\DefaultIcon", "", IconOf & ",0", Microsoft.Win32.RegistryValueKind.String)
            Case Else
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\" & ProductName & AttributeOf & "\DefaultIcon", "", Application.StartupPath & "\" & ProductName & ".exe,0", Microsoft.Win32.RegistryValueKind.String)
        End Select
        ' These image types list the fixed ProgID "CalvaVex Creative Studio.xd4", which matches the
        ' one registered above only for that product name and extension.
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\.bmp\OpenWithProgids", "CalvaVex Creative Studio.xd4", "", Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\.jpg\OpenWithProgids", "CalvaVex Creative Studio.xd4", "", Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\.jpeg\OpenWithProgids", "CalvaVex Creative Studio.xd4", "", Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\.gif\OpenWithProgids", "CalvaVex Creative Studio.xd4", "", Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\.emf\OpenWithProgids", "CalvaVex Creative Studio.xd4", "", Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\.wmf\OpenWithProgids", "CalvaVex Creative Studio.xd4", "", Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\.png\OpenWithProgids", "CalvaVex Creative Studio.xd4", "", Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\.tif\OpenWithProgids", "CalvaVex Creative Studio.xd4", "", Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\.tiff\OpenWithProgids", "CalvaVex Creative Studio.xd4", "", Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\.exif\OpenWithProgids", "CalvaVex Creative Studio.xd4", "", Microsoft.Win32.RegistryValueKind.String)
        ' Open and Import both launch the executable with the document path as %1. Print adds the
        ' -xigprintdoc switch that CommandEnvironment looks for.
        My.Computer.Registry.ClassesRoot.CreateSubKey(ProductName & AttributeOf & "\shell\open\command")
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\" & ProductName & AttributeOf & "\shell\open\command", "", Application.StartupPath & "\" & ProductName & ".exe %1", Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.ClassesRoot.CreateSubKey(ProductName & AttributeOf & "\shell\Import\command")
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\" & ProductName & AttributeOf & "\shell\Import\command", "", Application.StartupPath & "\" & ProductName & ".exe %1", Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.ClassesRoot.CreateSubKey(ProductName & AttributeOf & "\shell\Print\command")
        My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\" & ProductName & AttributeOf & "\shell\Print\command", "", Application.StartupPath & "\" & ProductName & ".exe -xigprintdoc %1", Microsoft.Win32.RegistryValueKind.String)
        My.Computer.Registry.ClassesRoot.Close()
    End Sub
    ''' <summary>
    ''' Derives CommandFileName from the process command line. FileName is the upper-case extension,
    ''' such as ".XD4", and the first checks run on an upper-cased copy of the command line.
    ''' </summary>
    Private Sub CommandEnvironment(ByVal FileName As String)
        Dim MsgResponse As Boolean = True

        On Error Resume Next
        Dim CommandString As String = UCase(Environment.CommandLine)
        Dim SideReceive As String

        If CommandString.Contains(UCase(".xd4")) = MsgResponse Then
            If CommandString.Contains(UCase("-xigprintdoc")) = MsgResponse Then
                ' Trimmed of the space after the switch, which Mono's GetFullPath would keep.
                SideReceive = Trim(Split(Environment.CommandLine, "-xigprintdoc")(1))
                ' The "(Print)" prefix marks a print request, and Exit Sub keeps the later
                ' branches from overwriting it.
                CommandFileName = "(Print)" & Path.GetFullPath(SideReceive)
                Exit Sub
            End If
        End If
        ' With a quoted executable, the argument is the text after the first quote followed by a
        ' space. For "...\app.exe" doc.xd4, the second piece is doc.xd4, which GetFullPath
        ' resolves against the current directory.
        If Environment.CommandLine.Contains(Chr(34)) = MsgResponse Then
            SideReceive = Split(Environment.CommandLine, Chr(34) & " ")(1)
            CommandFileName = Path.GetFullPath(SideReceive)
        End If

        ' This branch runs only when nothing above set a name. If the last four characters match
        ' the extension, the text after the first quote-space pair is resolved, and the branch
        ' then ends the Sub whether or not the extension matched.
        Select Case CommandFileName
            Case ""
                Select Case UCase(Microsoft.VisualBasic.Right(Environment.CommandLine, 4))
                    Case UCase(FileName)
                        SideReceive = Split(Environment.CommandLine, Chr(34) & " ")(1)
                        CommandFileName = SideReceive
                        CommandFileName = Path.GetFullPath(SideReceive)
                End Select
                Exit Sub
        End Select

        Select Case CommandFileName
            Case ""
                Select Case UCase(".") + Replace(UCase(Microsoft.VisualBasic.Right(Environment.CommandLine, 4)), Chr(34), "")
                    Case UCase(FileName)
                        SideReceive = Split(Environment.CommandLine, Chr(34) & " ")(1)
                        CommandFileName = Replace(SideReceive, Chr(34), "")
                        CommandFileName = Path.GetFullPath(CommandFileName)
                End Select
                Exit Sub
        End Select
        Select Case CommandFileName
            Case ""

            Case Else
                Exit Sub
        End Select
        Select Case UCase(Microsoft.VisualBasic.Right(Environment.CommandLine, 4))
            Case UCase(FileName)
                SideReceive = Split(Environment.CommandLine, Chr(34) & " ")(1)
                CommandFileName = SideReceive
                CommandFileName = Path.GetFullPath(CommandFileName)
        End Select
    End Sub
    ''' <summary>
    ''' Writes license text with Name=SubjectOf, Source=KeyOf and the current date, and encrypts it
    ''' into two copies: one in the application-data folder and one beside the executable. It then
    ''' reloads the license through CommunityOpen and returns CommunityGroup(KeyOf, False) as an
    ''' Object. CommunityOpen treats a result equal to the code passed in as registered.
    ''' </summary>
    Public Function CommunityCreate(ByVal KeyOf As String, ByVal SubjectOf As String)
        On Error Resume Next
        Dim RootPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Beldanix\Creative Studio\"
        RootPath = Replace(RootPath, "\\", "\")
        If Directory.Exists(RootPath) Then
        Else
            Directory.CreateDirectory(RootPath)
        End If
        'Create Saving
        Dim XF As String = Path.GetTempPath + "\XVB112.dat"
        Dim FP As String = RootPath & "\license.dat"
        ' RootPath already ends with a backslash, so appending "\license.dat" doubles it; Replace
        ' folds the pair back to one.
        FP = Replace(FP, "\\", "\")
        Dim FF As String = FreeFile()
        ' The plain text starts with a blank line; CommunityOpen skips empty lines, so only the
        ' three key=value lines matter.
        FileOpen(FF, XF, OpenMode.Output, OpenAccess.Write)
        Print(FF, vbNewLine)
        Print(FF, "Name=" & SubjectOf & vbNewLine)
        Print(FF, "Source=" & KeyOf & vbNewLine)
        Print(FF, "Date=" & Now.Date & vbNewLine)
        FileClose(FF)
        ' CommunityOpen decrypts with the same key string passed here, so the two calls must be
        ' changed together.
        ChromaEncrypt("LICENSE-KEY-PLACEHOLDER", FP, XF, False, True)

        'Create Backup
        XF = Path.GetTempPath + "\XVB113.dat"
        ' CommunityOpen prefers this copy beside the executable whenever it exists.
        FP = Application.StartupPath & "\license.dat"
        FP = Replace(FP, "\\", "\")
        FF = FreeFile()
        FileOpen(FF, XF, OpenMode.Output, OpenAccess.Write)
        Print(FF, vbNewLine)
        Print(FF, "Name=" & SubjectOf & vbNewLine)
        Print(FF, "Source=" & KeyOf & vbNewLine)
        Print(FF, "Date=" & Now.Date & vbNewLine)
        FileClose(FF)
        ChromaEncrypt("LICENSE-KEY-PLACEHOLDER", FP, XF, False, True)
        ' Reloading here sets CommunityName and CommunityCode from the files just written before
        ' the check result is returned.
        CommunityOpen()
        Return CommunityGroup(KeyOf, False)
    End Function
    ''' <summary>
    ''' Writes the same encrypted license content, but only to FileName. It makes no second copy and
    ''' does not call CommunityOpen, so module state stays unchanged until CommunityOpen runs.
    ''' </summary>
    Public Sub CommunityCreateAt(ByVal FileName As String, ByVal KeyOf As String, ByVal SubjectOf As String)
        On Error Resume Next
        Dim RootPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Beldanix\Creative Studio\"
        RootPath = Replace(RootPath, "\\", "\")
        If Directory.Exists(RootPath) Then
        Else
            Directory.CreateDirectory(RootPath)
        End If
        'Create Saving
        Dim XF As String = Path.GetTempPath + "\XVB112.dat"
        FileName = Replace(FileName, "\\", "\")
        Dim FF As String = FreeFile()
        FileOpen(FF, XF, OpenMode.Output, OpenAccess.Write)
        Print(FF, vbNewLine)
        Print(FF, "Name=" & SubjectOf & vbNewLine)
        Print(FF, "Source=" & KeyOf & vbNewLine)
        Print(FF, "Date=" & Now.Date & vbNewLine)
        FileClose(FF)
        ChromaEncrypt("LICENSE-KEY-PLACEHOLDER", FileName, XF, False, True)
    End Sub
    ''' <summary>
    ''' Loads the license and sets the registration state. The copy beside the executable is read
    ''' when present, otherwise the application-data copy. It is decrypted to a temp file, parsed as
    ''' key=value lines, and the temp file is then deleted. CommunityName defaults to the Windows
    ''' account name, and CommunityCode keeps its earlier value when no license is read.
    ''' </summary>
    Public Sub CommunityOpen()
        Dim MsgResponse As Boolean = True

        On Error Resume Next
        Dim LicensePath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\CalvaVex Creative Studio\"
        LicensePath = Replace(LicensePath, "\\", "\")
        If Directory.Exists(LicensePath) = MsgResponse Then
        Else
            Directory.CreateDirectory(LicensePath)
        End If
        Dim RootPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Beldanix\Creative Studio\"
        RootPath = Replace(RootPath, "\\", "\")
        Dim PathXVB112 As String = Path.GetTempPath + "\XVB112.dat"
        PathXVB112 = Replace(PathXVB112, "\\", "\")
        Dim FP As String = RootPath & "\license.dat"
        FP = Replace(FP, "\\", "\")
        Dim DummySplit() As String
        Select Case File.Exists(Application.StartupPath & "\license.dat")
            Case MsgResponse
                FP = Application.StartupPath & "\license.dat"
        End Select

        CommunityName = System.Security.Principal.WindowsIdentity.GetCurrent.Name
        Select Case CommunityName.Contains("\")
            Case MsgResponse
                DummySplit = Split(CommunityName, "\")
                CommunityName = DummySplit(1)
        End Select
        Select Case File.Exists(FP)
            Case MsgResponse
                Dim FI As New FileInfo(FP)
                Dim CheckLicense As Integer = FI.Length
                ' Files of ten bytes or less are treated as empty and are not decrypted.
                Select Case CheckLicense
                    Case Is > 10
                        ChromaDecrypt("LICENSE-KEY-PLACEHOLDER", FP, PathXVB112)
                        Select Case File.Exists(PathXVB112)
                            Case MsgResponse
                                Dim CommunityLoad As String = FreeFile()
                                FileOpen(CommunityLoad, PathXVB112, OpenMode.Input, OpenAccess.Read)
                                Do Until EOF(CommunityLoad)
                                    Dim OneLine As String = LineInput(CommunityLoad)
                                    ' Only the text between the first and second "=" is kept, so
                                    ' "Name=A=B" yields "A". The Date line is read but not stored.
                                    DummySplit = Split(OneLine, "=")
                                    Select Case OneLine
                                        Case ""

                                        Case Else
                                            Select Case DummySplit(0)
                                                Case "Name"
                                                    CommunityName = DummySplit(1)
                                                Case "Source"
                                                    CommunityCode = DummySplit(1)
                                                Case "Date"

                                            End Select
                                    End Select
                                Loop
                                FileClose(CommunityLoad)
                                ' Deleting the decrypted temp file after parsing keeps the plain
                                ' text out of the temp folder.
                                File.Delete(PathXVB112)
                        End Select
                End Select
        End Select
        ' A CommunityGroup result equal to the loaded code marks the copy as registered and resets
        ' AccountCount. Any other result calls CommunityPoint and adds one to AccountCount on each
        ' call.
        Select Case CommunityGroup(CommunityCode, False)
            Case CommunityCode
                ApplicationProvide = 1
                CommunityAction = "- Registered to " & CommunityName & "..."
                AccountShow = False
                AccountCount = 0
            Case Else
                CommunityAction = "- Evaluation Edition: Tryout..."
                CommunityPoint()
                ApplicationProvide = 0
                AccountCount = AccountCount + 1
        End Select
    End Sub
End Module
