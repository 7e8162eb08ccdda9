' Drives a WIA scanner: the constructor asks the user to pick a device, Scann acquires an image
' into a dated folder, and a one-second timer then picks up the saved file and hands a processed
' copy to the main form. Scann and TimerProgress share ScanFileName, so the timer does work only
' once the file that Scann wrote exists, and it turns itself off before processing.
' ScanDeviceFound gates both: when false, Scann skips scanning and the timer stops itself.
Imports WIA
Public Class cScanner
    Private oDevice As WIA.Device
    Private oItem As WIA.Item
    Private CD As WIA.CommonDialog

    Public ScanDeviceFound As Boolean = False
    Public ScanAsDocument As Boolean = False
    ''' <summary>
    ''' The value "None" is a marker that Scann replaces with the user's Pictures folder.
    ''' </summary>
    Public ScanDirectory As String = "None"
    ''' <summary>
    ''' Appended to every file name after the time stamp, so scans within one second can differ only
    ''' if the caller changes it.
    ''' </summary>
    Public ScanCount As Integer = 1000


    Private ScanFileName As String = "None"
    ''' <summary>
    ''' Polls for the finished scan file; it starts disabled and only Scann arms it.
    ''' </summary>
    Private TimerOf As New System.Windows.Forms.Timer

    Public Sub New()
        '---------------------------------------------------------------
        '---INIT SCANNER
        '---------------------------------------------------------------
        On Error GoTo AhHell
        Cursor.Current = Cursors.WaitCursor

        ' Set before the dialog so that an error from ShowSelectDevice, which jumps to AhHell, is
        ' what clears it.
        ScanDeviceFound = True
        CD = New WIA.CommonDialog
        AddHandler TimerOf.Tick, AddressOf TimerProgress
        TimerOf.Enabled = False

        ' The True argument makes WIA show the selection dialog even when only one scanner is
        ' attached.
        oDevice = CD.ShowSelectDevice(WiaDeviceType.ScannerDeviceType, True)


        Cursor.Current = Cursors.Default

        Exit Sub

AhHell:
        ScanDeviceFound = False
        Cursor.Current = Cursors.Default
    End Sub

    Public Sub Scann()
        '----------------------------------------------------------------------
        '----SCANN IMAGE
        '----------------------------------------------------------------------
        On Error GoTo AhHell
        Dim DateFolder As String
        Dim filename As String

        Cursor.Current = Cursors.WaitCursor
        Select Case ScanDeviceFound
            Case True
                If oDevice.DeviceID = Nothing Then
                    Exit Sub
                End If


                '-----CHECK SCAN DIRECTORY--------------------------------
                Select Case ScanDirectory
                    Case "None"
                        ScanDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
                End Select

                ' FixString pads single-digit values, so month 3 becomes "03".
                DateFolder = FixString(Now.Year) & "-" & FixString(Now.Month) & "-" & Now.Day
                ScanDirectory = System.IO.Path.Combine(ScanDirectory, DateFolder)
                ScanDirectory = Replace(ScanDirectory, "\\", "\")

                If IO.Directory.Exists(ScanDirectory) = False Then IO.Directory.CreateDirectory(ScanDirectory)

                ' Hour 9, minute 5, second 30 with ScanCount 1000 gives "09-05-30_1000".
                filename = FixString(Now.Hour) & "-" & FixString(Now.Minute) & "-" & FixString(Now.Second) & "_" & ScanCount
                ScanFileName = System.IO.Path.Combine(ScanDirectory, DateFolder & " " & filename)
                ScanFileName = Replace(ScanFileName, "\\", "\")

                '----SCANN---------------------------------------------
                Dim ScanImage As ImageFile
                ' Color intent with maximum-quality bias; the WIA dialog lets the user scan or
                ' cancel.
                ScanImage = CD.ShowAcquireImage(WiaDeviceType.ScannerDeviceType, _
                                          WiaImageIntent.ColorIntent, _
                                          WiaImageBias.MaximizeQuality)

                '---save temp file-------------------------------
                Dim FileOf As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, "SCANGRAFX.qcc")
                ' The old temp file is removed first because WIA's SaveFile does not overwrite an
                ' existing file.
                If System.IO.File.Exists(FileOf) = True Then System.IO.File.Delete(FileOf)
                ScanImage.SaveFile(FileOf)

                '---update image-------------------------------------------
                Dim UpdateImageOf As New Bitmap(FileOf)
                ' The extension is added only now, so the existence check in TimerProgress waits
                ' for this exact name.
                ScanFileName = ScanFileName & ".png"
                If System.IO.File.Exists(ScanFileName) = True Then System.IO.File.Delete(ScanFileName)
                UpdateImageOf.Save(ScanFileName, ImageFormatOf)
                UpdateImageOf.Dispose()

                ' Polls once per second; TimerProgress disables it when the file is found.
                TimerOf.Interval = 1000
                TimerOf.Enabled = True


        End Select
        Cursor.Current = Cursors.Default
        Exit Sub
AhHell:
        ' A cancelled or failed scan leaves ScanDeviceFound as New found it, so a later Scann
        ' tries again. A cancelled dialog gives no image (error 91) and ends quietly; any other
        ' error is shown.
        Cursor.Current = Cursors.Default
        Select Case Err.Number
            Case 91
            Case Else
                MsgBox(Err.Description, MsgBoxStyle.Exclamation, ApplicationTitle)
        End Select
    End Sub


    Private Sub TimerProgress()
        '--------------------------------------------------------------------------------------------
        '---TIMER AFTER SCANN
        '--------------------------------------------------------------------------------------------
        On Error Resume Next


        Select Case ScanDeviceFound
            Case True
                ' Leaves the timer running, so the check repeats on the next tick.
                If System.IO.File.Exists(ScanFileName) <> True Then Exit Sub

                Cursor.Current = Cursors.WaitCursor
                ' Disabled before the slow work so the same scan is handled once.
                TimerOf.Enabled = False
                Dim TempBmp As New Bitmap(ScanFileName)
                Dim TmpW As Integer = TempBmp.Width
                Dim TmpH As Integer = TempBmp.Height

                ' Width and height are checked separately; a 2000×1000 scan exceeds the width only
                ' and is stretched to 786×1129 without keeping its aspect ratio.
                Select Case TmpW
                    Case Is > 786
                        TempBmp = ShrinkImage(786, 1129, TempBmp)
                End Select

                Select Case TmpH
                    Case Is > 1129
                        TempBmp = ShrinkImage(786, 1129, TempBmp)
                End Select

                ' Working copy; in the non-document case it is passed on unchanged.
                Dim TmpBmp As New Bitmap(TempBmp)
                Select Case ScanAsDocument
                    Case False

                    Case Else
                        ' The copy is cleared to white and the color-keyed scan is drawn over it,
                        ' so pixels keyed out become pure white before sharpening.
                        Dim GraphicsX As Graphics = Graphics.FromImage(TmpBmp)
                        GraphicsX.Clear(Color.White)
                        TempBmp = HardTransparentImage(TempBmp)
                        GraphicsX.DrawImage(TempBmp, 0, 0)
                        TmpBmp = frmFilter.Unsharp(TmpBmp)
                End Select

                '--save temp image-----------------------------------
                Dim FileOf As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, "SCANGRAFX.xcc")
                ' Deleted beforehand so the existence check below reflects this save only.
                If System.IO.File.Exists(FileOf) <> False Then System.IO.File.Delete(FileOf)

                TmpBmp.Save(FileOf, ImageFormatOf)

                '---figured out-----------------------------------
                If System.IO.File.Exists(FileOf) = True Then
                    frmMain.GuideImage(FileOf, False, -1, True)


                    '-------------------------------------------------------------------------
                    ChangesOf = True
                    ' Takes the last entry in ObjectBase, presumably the image just guided in; an
                    ' empty list gives -1 and nothing more is done.
                    SelectedOf = ObjectBase.Count - 1
                    Select Case SelectedOf
                        Case -1

                        Case Else
                            ' Sets both PositionX and PositionY of that entry to 9.
                            ObjectChange(SelectedOf, IndexOf.PositionX, CStr(9), False)
                            ObjectChange(SelectedOf, IndexOf.PositionY, CStr(9), False)

                            CheckBase.Clear()
                            ' The first pipe-separated field of the entry becomes the key added to
                            ' CheckBase.
                            Dim FieldsOf = Split(ObjectBase.Item(SelectedOf), "|")
                            CheckBase.Add(FieldsOf(0), SelectedOf)

                            '--------------------------------------------
                            frmMain.TmTech.Interval = 100
                            frmMain.TmTech.Enabled = True
                    End Select
                End If


                Cursor.Current = Cursors.Default
            Case Else
                ' With no device the timer only switches itself off.
                TimerOf.Enabled = False
        End Select
    End Sub

    '=====================================================================
    '----SUB ROUTINES----------------------------------------------
    '=====================================================================
    Private Function ShrinkImage(ByVal wOf As Integer, ByVal hOf As Integer, ByVal sor As Bitmap) As Bitmap
        ' Always returns exactly wOf×hOf, stretching the source to fit rather than scaling
        ' proportionally.
        On Error Resume Next
        Dim BasePic As New Bitmap(sor)
        Dim ReturnValue As New Bitmap(wOf, hOf)

        Dim gfx As Graphics = Graphics.FromImage(ReturnValue)
        gfx.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear

        gfx.Clear(Color.White)
        ' Drawing to wOf-1 by hOf-1 leaves the last column and row as the white from Clear.
        gfx.DrawImage(BasePic, 0, 0, wOf - 1, hOf - 1)

        Return ReturnValue
    End Function

    Private Function HardTransparentImage(ByVal Bmp As Bitmap)
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor

        Dim r As New Rectangle(0, 0, Bmp.Width, Bmp.Height)
        Dim ia As New Imaging.ImageAttributes
        Dim bmt As New Bitmap(r.Width, r.Height)
        Dim g As Graphics = Graphics.FromImage(bmt)


        ' Pixels whose red, green and blue each lie between 225 and 255, such as (230, 240, 250),
        ' become transparent; darker pixels are kept.
        ia.SetColorKey(Color.FromArgb(0, 225, 225, 225), Color.FromArgb(0, 255, 255, 255), Imaging.ColorAdjustType.Bitmap)

        g.DrawImage(Bmp, r, 0, 0, r.Width, r.Height, GraphicsUnit.Pixel, ia)
        Cursor.Current = Cursors.Default
        Return bmt
    End Function

    ''' <summary>
    ''' Prefixes "0" only when the text is one character long; "7" becomes "07" while "12" and
    ''' "2024" are unchanged.
    ''' </summary>
    Private Function FixString(ByVal StringOf As String)
        On Error Resume Next
        Select Case Len(StringOf)
            Case 1
                StringOf = "0" & StringOf
        End Select
        Return StringOf
    End Function
End Class
