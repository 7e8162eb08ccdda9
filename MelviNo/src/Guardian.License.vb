Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports Cratic.Technology

Partial Module Guardian

    Private Structure cStyle
        Dim IsImage As Boolean
        Dim CommandCode As String
        Dim ReflectionCode As String
        Dim HatchBrushCode As String
        Dim SunBurstCode As String
        Dim TextureCode As String
    End Structure

    Private Structure cColor
        Dim ObjectColor As Pen
        Dim ObjectFade As Pen
        Dim ObjectFrame As Pen
        Dim EdgeColor As Pen
        Dim ShadowColor As Pen
        Dim FontColor As Pen
        Dim FontFade As Pen
        Dim FontFrame As Pen
        Dim SmoothColor As Pen
        Dim BlendAColor As Pen
        Dim BlendBColor As Pen
        Dim BlendCColor As Pen
        Dim GlowColor As Pen
        Dim ReflectColor As Pen
    End Structure

#Region "LICENSE"

    ''' <summary>
    ''' Returns KeyOf when it equals one of 4000 generated 16-character candidates and starts with
    ''' D, T, U, R or W, and otherwise returns "-(None)-". With GenerateOf True it also puts every
    ''' candidate with one of those first letters on the clipboard, one per line.
    ''' </summary>
    Public Function CommunityGroup(ByVal KeyOf As String, Optional ByVal GenerateOf As Boolean = False) As Object
        On Error Resume Next

        Dim A As Long
        Dim B As Long
        Dim C As Integer
        Dim M As Long

        Dim H As String
        Dim I As String
        Dim J As String
        Dim K As String
        Dim L As String
        Dim MidOf As String
        Dim MidEndOf As String
        Dim RightOf As String
        Dim LenOf As Integer
        Dim N As String

        Dim LSS As String 'character license

        Dim SLS As String 'as string SurviveLicense string returned

        Dim OT As String
        OT = ""
        SLS = "-(None)-"

        ' An empty key skips the whole search, and SLS keeps "-(None)-".
        If KeyOf <> "" Then
            A = 145555855587982
            B = A + 3999
            C = 65
            H = ""
            I = ""
            J = ""
            K = ""
            ' M runs over A to A + 3999 inclusive, which gives 4000 candidates. C rises by one per
            ' pass, so the letter pattern and the divisor change together.
            For M = A To B

                ' The letters come from bands of C. For 65-74, for example C = 70 gives K = H =
                ' "F", I = "G" and J = "K". At 89 and 90 no case matches and the previous letters
                ' are reused. Above 90, C wraps to 65 before it is used below, so the divisor
                ' stays between 65 and 90.
                Select Case C
                    Case Is < 75
                        H = Chr(C)
                        I = Chr(C + 1)
                        J = Chr(C + 5)
                        K = Chr(C)
                    Case Is < 85
                        H = Chr(C)
                        I = Chr(C + 5)
                        J = Chr(C + 2)
                        K = Chr(C)
                    Case Is < 89
                        H = Chr(C - 5)
                        I = Chr(C - 10)
                        J = Chr(C)
                        K = Chr(C)
                    Case Is > 90
                        C = 65
                End Select

                ' The candidate interleaves four letters with four 3-digit slices of N: characters
                ' 1-3, 4-6, 9-11 and the last three. Characters 7-8 are never used.
                N = CStr(Math.Round(M / C * 11))
                L = Left(N, 3)
                MidOf = Mid(N, 4, 3)
                MidEndOf = Mid(N, 9, 3)
                RightOf = Right(N, 3)
                LSS = K & L & J & MidOf & I & MidEndOf & H & RightOf

                LenOf = Len(LSS)

                ' The length is 16 only when N has at least 11 digits; otherwise the Mid and Left
                ' slices come back short and the candidate is dropped.
                If LenOf = 16 Then
                    ' Any later match can only overwrite SLS with the same string, so the order of
                    ' candidates does not change the result.
                    Select Case LSS
                        Case KeyOf : SLS = LSS
                    End Select

                    Select Case GenerateOf
                        Case True
                            ' Only candidates with these five first letters are listed. The same
                            ' five letters decide validity below.
                            Select Case Left(UCase(LSS), 1)
                                Case "D"
                                    OT = OT & LSS & vbCrLf
                                Case "T" : OT = OT & LSS & vbCrLf
                                Case "U" : OT = OT & LSS & vbCrLf
                                Case "R" : OT = OT & LSS & vbCrLf
                                Case "W" : OT = OT & LSS & vbCrLf
                            End Select
                    End Select
                End If

                C = C + 1
            Next M
            Select Case GenerateOf
                Case True
                    ' This replaces whatever text was on the clipboard.
                    My.Computer.Clipboard.Clear()
                    My.Computer.Clipboard.SetText(OT)
            End Select
        End If
        ' The prefix check runs even after a match, so a key with any other first letter always
        ' gives "-(None)-".
        Select Case Left(UCase(KeyOf), 1)
            Case "D", "T", "U", "R", "W"
            Case Else : SLS = "-(None)-"
        End Select
        OT = ""

        Return SLS


    End Function

    ''' <summary>
    ''' Keeps an encrypted activation file holding a start date (AXP) and an end date (ADP). If the
    ''' file is missing or empty, it is first written through a plain temp file. It is then
    ''' decrypted back to that temp file, and the days left set CommunityFuture, CommunityAction
    ''' and, when expired, AccountCount.
    ''' </summary>
    Private Sub CommunityPoint()
        On Error Resume Next
        Dim TempOf As String
        'EDITION (PROFITABLE LICENSE)
        Dim FuturePathOf As String
        Dim LockOfExpiration As String
        Dim LockOfExpirationStart As String

        Dim OA As String = ""

        Dim ActivationPath As String
        Dim FuturePath As String

        FuturePathOf = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Beldanix\Creative Studio\"
        FuturePathOf = Replace(FuturePathOf, "\\", "\")
        If Directory.Exists(FuturePathOf) = False Then
            Directory.CreateDirectory(FuturePathOf)
        End If
        ActivationPath = FuturePathOf & "\Sticky.dat"
        ActivationPath = Replace(ActivationPath, "\\", "\")
        Dim PathOf As Boolean = File.Exists(ActivationPath)
        FuturePath = Path.GetTempPath & "\ZQ1C81.dat"
        FuturePath = Replace(FuturePath, "\\", "\")
        Dim NewOf As Boolean = False
        ' NewOf ends True when the activation file is missing or has zero length; only a non-empty
        ' file keeps it False.
        Select Case File.Exists(ActivationPath)
            Case Is = True
                NewOf = True
                Dim FileLen As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(ActivationPath)
                If FileLen.Length = 0 Then
                    Exit Select
                Else
                    NewOf = False
                End If
            Case Is = False : NewOf = True
        End Select
        If NewOf = True Then 'if there is no file or if size is 0
            Select Case File.Exists(FuturePath)
                Case Is = True : IO.File.Delete(FuturePath)
            End Select
            ' FreeFile's number is held as a String, so later calls convert it back with CInt.
            TempOf = FreeFile()
            FileOpen(TempOf, FuturePath, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            LockOfExpirationStart = Now.Year & "-" & Now.Month & "-" & Now.Day
            ' DateSerial rolls a day number past the month's end into later months. For example,
            ' 15 January plus 31 gives day 46, which becomes 15 February.
            LockOfExpiration = DateSerial(Now.Year, Now.Month, Now.Day + 31)
            Print(CInt(TempOf), "AXP=" & LockOfExpirationStart & vbCrLf)
            Print(CInt(TempOf), "ADP=" & LockOfExpiration & vbCrLf)
            'Close file.
            FileClose(CInt(TempOf))
            ' DeleteOf True makes ChromaEncrypt remove the plain temp file itself; the check below
            ' removes it only if that failed.
            ChromaEncrypt("749814", ActivationPath, FuturePath, False, True)
            Select Case File.Exists(FuturePath)
                Case Is = True : IO.File.Delete(FuturePath)
            End Select
        End If
        'IF ACTIVATION FILE IS MISSING
        Select Case File.Exists(ActivationPath)
            Case Is = False : Exit Sub
        End Select
        'LICENSE DAYS STRING
        Dim LICENSEOF As String = ""
        ' This decrypts into the same temp path, which is deleted again after reading, so the
        ' plain dates stay on disk only briefly.
        ChromaDecrypt("749814", ActivationPath, FuturePath)
        TempOf = FreeFile()
        FileOpen(CInt(TempOf), FuturePath, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
        Do While Not EOF(TempOf)
            OA = LineInput(TempOf)
            Dim TextArray() As String
            ' A line without "=" yields only index 0 and matches neither key. The last AXP or ADP
            ' line read wins.
            TextArray = Split(OA, "=")
            Select Case (TextArray(0))
                Case Is = "AXP"
                    LockOfExpirationStart = TextArray(1)
                Case Is = "ADP" : LICENSEOF = TextArray(1)
            End Select
        Loop
        FileClose(CInt(TempOf))
        Select Case IO.File.Exists(FuturePath)
            Case Is = True
                IO.File.Delete(FuturePath)
        End Select
        Dim tdateDiff As Integer
        ' This is the number of day boundaries from now to the stored ADP date. It is positive
        ' while that date is still ahead.
        tdateDiff = DateDiff("d", "#" & Now & "#", LICENSEOF, _
    FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        ' Below 1 counts as expired (1) and above 30 is also set to 1. From 1 to 30 days gives 0;
        ' for example, 10 days left gives 0, and the message shows 10.
        Select Case tdateDiff
            Case Is < 0 : CommunityFuture = 1
            Case Is < 1 : CommunityFuture = 1
            Case Is < 5 : CommunityFuture = 0
            Case Is > 30 : CommunityFuture = 1
            Case Else : CommunityFuture = 0
        End Select
        Select Case CommunityFuture
            Case 0 : CommunityAction = mLang.I10023A & " " & tdateDiff & " " & mLang.I10024A
            Case 1 : CommunityAction = mLang.I10025A
                AccountCount = 99
        End Select
        frmMain.OU10.Invalidate()
    End Sub

    ''' <summary>
    ''' Encrypts TempFile byte by byte into FileName with Rijndael. WordOf is padded with "*" to at
    ''' least 8 characters and taken as UTF-16, so "749814" becomes 16 bytes. Those bytes serve as
    ''' both key and IV. ChromaDecrypt must use the same word.
    ''' </summary>
    Private Sub ChromaEncrypt(ByVal WordOf As String, ByVal FileName As String, ByVal TempFile As String, ByVal CopyOf As Boolean, ByVal DeleteOf As Boolean)
        'WORD PROJECT_ID
        On Error Resume Next


        Dim PathOf As Boolean
        Dim Fs As FileStream
        Dim FD As FileStream
        Dim D As Integer


        PathOf = File.Exists(FileName)

        Fs = New FileStream(TempFile, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
        ' FileMode.Create truncates an existing FileName, so the old contents are gone even if
        ' encryption then fails.
        FD = New FileStream(FileName, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite)


        Dim RD As New RijndaelManaged 'store ENCRYPTED/DECRYPTED data
        Dim Dec_Key As Byte() = _
             (New UnicodeEncoding).GetBytes(WordOf.PadRight(8, "*"c))
        Dim DataCryptoStream As New CryptoStream(FD, RD.CreateEncryptor(Dec_Key, Dec_Key), CryptoStreamMode.Write)
        Do
            D = Fs.ReadByte 'assign the first byte
            If D = -1 Then
                Exit Do
            Else
                DataCryptoStream.WriteByte(D)
            End If
        Loop
        Fs.Close()
        ' Closing the CryptoStream writes the final padded block into FD, so it has to come before
        ' FD.Close; otherwise the last block would be lost.
        DataCryptoStream.Close()
        FD.Close()

        ' With CopyOf True, the plain TempFile is moved onto FileName after encrypting.
        Select Case CopyOf
            Case Is = True
                Select Case File.Exists(TempFile)
                    Case Is = True
                        File.SetAttributes(FileName, FileAttributes.Normal)
                        File.Move(TempFile, FileName)
                End Select
        End Select

        'deleter
        Select Case DeleteOf
            Case Is = True
                Select Case File.Exists(TempFile)
                    Case Is = True : File.Delete(TempFile)
                End Select
        End Select


    End Sub


    ''' <summary>
    ''' Reverses ChromaEncrypt. It removes any old TempFile, reads FileName through a decrypting
    ''' CryptoStream and writes the plain bytes to TempFile. The key and IV are built from WordOf
    ''' exactly as in ChromaEncrypt.
    ''' </summary>
    Private Sub ChromaDecrypt(ByVal WordOf As String, ByVal FileName As String, ByVal TempFile As String)
        On Error Resume Next
        'WORD PROJECT_ID
        Select Case File.Exists(TempFile)
            Case Is = True
                File.Delete(TempFile)
        End Select

        Dim Dec_Key As Byte() = _
             (New UnicodeEncoding).GetBytes(WordOf.PadRight(8, "*"c))
        Dim Fs As FileStream
        Dim FD As FileStream
        Dim D As Integer

        Fs = New FileStream(FileName, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
        FD = New FileStream(TempFile, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite)
        Dim RD As New RijndaelManaged
        Dim DecryptStream As New CryptoStream(Fs, RD.CreateDecryptor(Dec_Key, Dec_Key), CryptoStreamMode.Read)
        Do
            D = DecryptStream.ReadByte
            If D = -1 Then
                Exit Do
            Else
                FD.WriteByte(D)
            End If
        Loop
        FD.Close()
        DecryptStream.Close()
        Fs.Close()

    End Sub
    ''' <summary>
    ''' Maps each character by adding 128 to codes below 128 and subtracting 128 from codes above
    ''' it; for example, "A" (65) becomes Chr(193). Applying it twice restores those characters. Mid
    ''' assignment edits the ByVal copy in place.
    ''' </summary>
    Public Function StringEncore(ByVal Encore As String) As String
        On Error Resume Next
        'CHARACTER LOOP REPLACEMENT
        Dim Mdb As String = ""
        Dim TX As Integer
        Dim LX As Integer
        LX = Len(Encore)
        For TX = 1 To LX
            If Asc(Mid(Encore, TX, 1)) < 128 Then
                Mdb = (Asc(Mid(Encore, TX, 1)) + 128)
            ElseIf Asc(Mid(Encore, TX, 1)) > 128 Then
                Mdb = (Asc(Mid(Encore, TX, 1)) - 128)
            End If
            Mid(Encore, TX, 1) = Chr(CInt(Mdb))
        Next TX
        StringEncore = Encore
    End Function
#End Region

#Region "DRAW COMBO"
    ''' <summary>
    ''' Owner-draw handler for combo box items. It fills the item with the highlight color when
    ''' selected and the text box back color otherwise, then draws the item text in white when
    ''' hot-lit or the theme font color otherwise.
    ''' </summary>
    Public Sub ApplyThemeComboBoxDraw(sender As Object, e As System.Windows.Forms.DrawItemEventArgs)
        On Error Resume Next
        If e.Index = -1 Then Exit Sub
        'BORDER AND FILL
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Near
        ' Index -1 has already exited above, so this is always e.Index.
        Dim index As Integer = If(e.Index >= 0, e.Index, 0)
        Dim bShadow As Brush
        If (e.State And DrawItemState.HotLight) = DrawItemState.HotLight Then
            bShadow = Brushes.White
        Else
            Dim ObjectPen9 As New Pen(Color.FromArgb(255, ColorCityTextBoxFontColorOf.R, ColorCityTextBoxFontColorOf.G, ColorCityTextBoxFontColorOf.B))
            bShadow = ObjectPen9.Brush
            ObjectPen9.Dispose()
        End If

        Dim rfBound As RectangleF = e.Bounds
        Dim bFill As SolidBrush
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            bFill = New SolidBrush(ColorCityButtonHighColorOf)
        Else
            bFill = New SolidBrush(ColorCityTextBoxBackColorOf)
        End If
        e.Graphics.FillRectangle(bFill, rfBound)
        bFill.Dispose()
        ' sender is late-bound, and Items(index).ToString supplies the text drawn inside e.Bounds.
        e.Graphics.DrawString(sender.Items(index).ToString, e.Font, bShadow, e.Bounds, sf)
        sf.Dispose()
        ' The stock white brush is shared and is not disposed.
        If bShadow IsNot Brushes.White Then bShadow.Dispose()
    End Sub

#End Region

#Region "PARAMETERS ADJUST COLOR"

    ''' <summary>
    ''' Runs Bitmap32 over ImageOf, optionally lowering brightness by 1, then scales the channels by
    ''' the pen color mapped to 0-1. For example, a pen color of (255, 128, 0) gives 1, about 0.502
    ''' and 0. ImageOf itself is returned.
    ''' </summary>
    Public Function ImageAdjustColor(ByVal ImageOf As Bitmap, ByVal ColorOf As Pen, Optional ByVal AdjustBrightnessOf As Boolean = True) As Bitmap
        On Error Resume Next
        Dim TMP32 As New Bitmap32(ImageOf)
        Select Case AdjustBrightnessOf
            Case Is = True : TMP32.AdjustBrightness(-1)
        End Select

        TMP32.AdjustColors(CSng(ColorOf.Color.R / 255), CSng(ColorOf.Color.G / 255), CSng(ColorOf.Color.B / 255))
        Return ImageOf
    End Function

#End Region

End Module
