Imports System.IO
''' <summary>
''' Reads every image of an icon file (.ico): the file's directory lists each image with its size
''' and colour depth, and each image is handed out as an Icon of its own.
''' </summary>
Public Class cIcons
    Public Enum iconCriteria
        Largest
    End Enum

    Private IconBase As New List(Of Icon)
    Private IconSize As New List(Of Integer)
    Private IconDepth As New List(Of Integer)

    Public Sub New(ByVal FileName As String)
        '---------------------------------------------------------------
        '---READ ICON DIRECTORY
        '---------------------------------------------------------------
        Dim Data() As Byte = File.ReadAllBytes(FileName)
        Dim Reader As New BinaryReader(New MemoryStream(Data))

        Reader.ReadUInt16() 'reserved
        Reader.ReadUInt16() 'type, 1 = icon
        Dim CountOf As Integer = Reader.ReadUInt16()

        For i As Integer = 0 To CountOf - 1
            ' Each 16-byte entry: width, height, colours, reserved, planes, bit count, byte
            ' size and offset of the image. A width or height of 0 stands for 256.
            Dim EntryOf() As Byte = Reader.ReadBytes(16)
            Dim wOf As Integer = EntryOf(0) : If wOf = 0 Then wOf = 256
            Dim hOf As Integer = EntryOf(1) : If hOf = 0 Then hOf = 256
            Dim BitCount As Integer = BitConverter.ToUInt16(EntryOf, 6)
            Dim SizeOf As Integer = BitConverter.ToInt32(EntryOf, 8)
            Dim OffsetOf As Integer = BitConverter.ToInt32(EntryOf, 12)

            If SizeOf > 8 AndAlso Data(OffsetOf) = &H89 AndAlso Data(OffsetOf + 1) = &H50 AndAlso Data(OffsetOf + 2) = &H4E AndAlso Data(OffsetOf + 3) = &H47 Then
                ' A large image is often stored as PNG, which not every runtime's Icon reads from a
                ' file: it becomes an icon the way ImageToIcon makes one.
                Dim Png As New Bitmap(New MemoryStream(Data, OffsetOf, SizeOf))
                IconBase.Add(Icon.FromHandle(Png.GetHicon))
            Else
                '---one image as an icon file of its own----------------
                Dim OneIcon As New MemoryStream
                Dim Writer As New BinaryWriter(OneIcon)
                Writer.Write(CUShort(0))
                Writer.Write(CUShort(1))
                Writer.Write(CUShort(1))
                Writer.Write(EntryOf, 0, 12)
                Writer.Write(22)
                Writer.Write(Data, OffsetOf, SizeOf)
                Writer.Flush()
                OneIcon.Position = 0
                IconBase.Add(New Icon(OneIcon))
            End If
            IconSize.Add(wOf * hOf)
            IconDepth.Add(BitCount)
        Next
        Reader.Close()
    End Sub

    ReadOnly Property count As Integer
        Get
            Return IconBase.Count
        End Get
    End Property

    Default ReadOnly Property Item(ByVal Index As Integer) As Icon
        Get
            Return IconBase(Index)
        End Get
    End Property

    Public Function findIcon(ByVal Criteria As iconCriteria) As Icon
        '---------------------------------------------------------------
        '---FIND ICON: the largest image; of equal sizes the deepest colours
        '---------------------------------------------------------------
        Dim FoundOf As Integer = -1
        For i As Integer = 0 To IconBase.Count - 1
            Select Case Criteria
                Case iconCriteria.Largest
                    If FoundOf = -1 OrElse IconSize(i) > IconSize(FoundOf) OrElse (IconSize(i) = IconSize(FoundOf) AndAlso IconDepth(i) > IconDepth(FoundOf)) Then FoundOf = i
            End Select
        Next
        If FoundOf = -1 Then Return Nothing
        Return IconBase(FoundOf)
    End Function
End Class
