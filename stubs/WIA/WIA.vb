' Stand-in for the Windows Image Acquisition library (WIA, wiaaut.dll), which is a Windows COM
' library for scanners and cameras and does not exist on these machines. It holds only the members
' cScanner uses. Its one scanner has on its glass the picture named by the environment variable
' WIA_SCANNER_IMAGE; when that variable is not set, or names no file, no scanner is attached and
' ShowSelectDevice fails the way WIA does when it finds no device (WIA_S_NO_DEVICE_AVAILABLE).
Imports System.Runtime.InteropServices

Namespace WIA

    Public Enum WiaDeviceType
        ScannerDeviceType = 1
    End Enum

    Public Enum WiaImageIntent
        ColorIntent = 1
    End Enum

    Public Enum WiaImageBias
        MaximizeQuality = 131072
    End Enum

    Public Class Device
        Friend Sub New(DeviceID As String)
            Me.DeviceID = DeviceID
        End Sub

        Public ReadOnly Property DeviceID As String
    End Class

    Public Class Item
    End Class

    ''' <summary>
    ''' A scanned page. Like WIA's default scanner format it holds the page as BMP data.
    ''' </summary>
    Public Class ImageFile
        Private ReadOnly FileData As Byte()

        Friend Sub New(FileData As Byte())
            Me.FileData = FileData
        End Sub

        ''' <summary>
        ''' Writes the page to a file; like WIA it refuses to overwrite an existing file.
        ''' </summary>
        Public Sub SaveFile(Filename As String)
            If System.IO.File.Exists(Filename) Then Throw New COMException("The file exists.", WIA_ERROR_FILE_EXISTS)
            System.IO.File.WriteAllBytes(Filename, FileData)
        End Sub
    End Class

    Public Class CommonDialog
        Private Const ScannerImageVariable As String = "WIA_SCANNER_IMAGE"

        ''' <summary>
        ''' There is one scanner, so it is chosen without asking.
        ''' </summary>
        Public Function ShowSelectDevice(Optional DeviceType As WiaDeviceType = WiaDeviceType.ScannerDeviceType, Optional AlwaysSelectDevice As Boolean = False, Optional CancelError As Boolean = False) As Device
            If GlassImage() = Nothing Then Throw New COMException("No WIA device of the selected type is available.", WIA_S_NO_DEVICE_AVAILABLE)
            Return New Device("{6BDD1FC6-810F-11D0-BEC7-08002BE2092F}\0000")
        End Function

        ''' <summary>
        ''' Scans the page on the glass without showing the scanning dialog.
        ''' </summary>
        Public Function ShowAcquireImage(Optional DeviceType As WiaDeviceType = WiaDeviceType.ScannerDeviceType, Optional Intent As WiaImageIntent = WiaImageIntent.ColorIntent, Optional Bias As WiaImageBias = WiaImageBias.MaximizeQuality, Optional FormatID As String = "{00000000-0000-0000-0000-000000000000}", Optional AlwaysSelectDevice As Boolean = False, Optional UseCommonUI As Boolean = True, Optional CancelError As Boolean = False) As ImageFile
            Dim FileName As String = GlassImage()
            If FileName = Nothing Then Throw New COMException("No WIA device of the selected type is available.", WIA_S_NO_DEVICE_AVAILABLE)
            Using Page As New System.Drawing.Bitmap(FileName), Data As New System.IO.MemoryStream
                Page.Save(Data, System.Drawing.Imaging.ImageFormat.Bmp)
                Return New ImageFile(Data.ToArray)
            End Using
        End Function

        Private Shared Function GlassImage() As String
            Dim FileName As String = Environment.GetEnvironmentVariable(ScannerImageVariable)
            If FileName = Nothing OrElse Not System.IO.File.Exists(FileName) Then Return Nothing
            Return FileName
        End Function
    End Class

    Module WiaErrors
        Friend Const WIA_S_NO_DEVICE_AVAILABLE As Integer = &H80210015
        Friend Const WIA_ERROR_FILE_EXISTS As Integer = &H80070050
    End Module

End Namespace
