' Rewrites pipe-delimited object records so that they take a new position and size along with a
' set of normalized attribute values, and it re-checks the font field of every stored object.
' LayoutLocationChange splits a record on "|" and replaces or clamps each field according to its
' index, then rejoins the fields and passes the result through CorrectString. ObjectFontCheck
' walks ObjectBase, runs field 25 of each record through CheckFontName and writes the result back
' with ObjectChange. Both routines use On Error Resume Next, so a failing statement is skipped and
' the loop carries on.
Imports MetroFramework
Imports Microsoft.Win32
Imports System.Data.SqlTypes
Imports System.Security.Cryptography

Partial Module Guardian
    ''' <summary>
    ''' Fields 3 and 4 receive xOf and yOf, and fields 6 and 7 receive wOf and hOf. Fields with no
    ''' Case branch are copied through unchanged.
    ''' </summary>
    Public Function LayoutLocationChange(TextOf As String, xOf As Integer, yOf As Integer, wOf As Integer, hOf As Integer)
        On Error Resume Next
        Dim FixedContent As String = ""
        Dim ValueSplit() As String
        Dim ValueSplit1() As String
        ValueSplit = Split(TextOf, "|")
        ' Mode is taken from field 2 before the loop because the branch for field 28 depends on
        ' it.
        Dim Mode As String = ValueSplit(2)

        ValueSplit = Split(TextOf, "|")
        For x = 0 To UBound(ValueSplit)
            Dim ValueChange As String
            ValueChange = ValueSplit(x)
            Select Case x
                Case = 3
                    ValueChange = xOf
                Case = 4
                    ValueChange = yOf
                Case = 6
                    ValueChange = wOf
                Case = 7
                    ValueChange = hOf
                Case = 10
                    ' Sub-fields 1 to 5 are capped at 12 and only the first nine sub-fields are
                    ' kept. For example, "a,15,3,20,4,9,b,c,d" becomes "a,12,3,12,4,9,b,c,d".
                    Dim Maxsize As Integer = 12
                    ValueSplit1 = Split(ValueChange, ",")
                    Dim Value1 As Integer = CInt(ValueSplit1(1))
                    Select Case Value1
                        Case > Maxsize
                            Value1 = Maxsize
                    End Select

                    Dim Value2 As Integer = CInt(ValueSplit1(2))
                    Select Case Value2
                        Case > Maxsize
                            Value2 = Maxsize
                    End Select

                    Dim Value3 As Integer = CInt(ValueSplit1(3))
                    Select Case Value3
                        Case > Maxsize
                            Value3 = Maxsize
                    End Select

                    Dim Value4 As Integer = CInt(ValueSplit1(4))
                    Select Case Value4
                        Case > Maxsize
                            Value4 = Maxsize
                    End Select

                    Dim Value5 As Integer = CInt(ValueSplit1(5))
                    Select Case Value5
                        Case > Maxsize
                            Value5 = Maxsize
                    End Select
                    ValueChange = ValueSplit1(0) & "," & Value1 & "," & Value2 & "," & Value3 & "," & Value4 & "," & Value5 & "," & ValueSplit1(6) & "," & ValueSplit1(7) & "," & ValueSplit1(8)
                Case = 18
                    ' Sub-fields 3 and 7 are forced to 1 and sub-field 16 to 0. Only sub-fields 0
                    ' to 17 survive, so any extra sub-fields are dropped.
                    ValueSplit1 = Split(ValueChange, ",")
                    Dim ValueCol As Integer = 1
                    Dim Border As Integer = 1
                    ValueChange = ValueSplit1(0) & "," & ValueSplit1(1) & "," & ValueSplit1(2) & "," & ValueCol & "," & ValueSplit1(4) & "," & ValueSplit1(5) & "," & ValueSplit1(6) & "," & Border & "," & ValueSplit1(8) & "," & ValueSplit1(9) & "," & ValueSplit1(10) & "," & ValueSplit1(11) & "," & ValueSplit1(12) & "," & ValueSplit1(13) & "," & ValueSplit1(14) & "," & ValueSplit1(15) & ",0," & ValueSplit1(17)
                Case = 22
                    ValueChange = 1
                Case = 23
                    ValueChange = 3
                Case = 27
                    ValueChange = 45
                Case = 28
                    ' When Mode is "1700", field 28 keeps only its first character. For any other
                    ' mode, the field is emptied.
                    If Mode = "1700" Then
                        ValueChange = Microsoft.VisualBasic.Left(ValueChange, 1)
                    Else
                        ValueChange = ""
                    End If
                Case = 30
                    ValueChange = CStr(0)
                Case = 31
                    ValueChange = CStr(0)
                Case = 34
                    ValueChange = CStr(False)
                Case = 40
                    ValueSplit1 = Split(ValueChange, ",")
                    ' Field 40 is replaced by seven fixed values, whatever it held before.
                    ValueChange = 255 & "," & 255 & "," & 255 & "," & 0 & "," & 0 & "," & 0 & "," & 0
                Case = 41
                    ValueChange = "100,100"
                Case 45 To 56
                    ' Only the first sub-field is capped at 5, and five sub-fields are kept. For
                    ' example, "8,a,b,c,d" becomes "5,a,b,c,d".
                    ValueSplit1 = Split(ValueChange, ",")
                    Dim Extra As Integer = 0
                    Extra = ValueSplit1(0)
                    Select Case Extra
                        Case > 5
                            Extra = 5
                    End Select
                    ValueChange = Extra & "," & ValueSplit1(1) & "," & ValueSplit1(2) & "," & ValueSplit1(3) & "," & ValueSplit1(4)
                Case 59 To 60
                    ' This applies the same cap of 5 on the first sub-field as fields 45 to 56,
                    ' here for fields 59 and 60.
                    ValueSplit1 = Split(ValueChange, ",")
                    Dim Extra As Integer = 0
                    Extra = ValueSplit1(0)
                    Select Case Extra
                        Case > 5
                            Extra = 5
                    End Select
                    ValueChange = Extra & "," & ValueSplit1(1) & "," & ValueSplit1(2) & "," & ValueSplit1(3) & "," & ValueSplit1(4)
                Case = 63
                    ValueChange = "0"
                Case = 63
                    ValueChange = "0"
                Case = 70
                    ValueChange = "0"
            End Select
            ' Every field, including the last, is followed by "|", so the joined text always ends
            ' with a separator before CorrectString processes it.
            FixedContent = FixedContent & ValueChange & "|"
        Next

        FixedContent = CorrectString(FixedContent)
        Return FixedContent
    End Function
    Public Sub ObjectFontCheck()
        On Error Resume Next
        ' The count is read once, so the loop covers the objects present when the check starts.
        Dim ObjectCount As Long = ObjectBase.Count
        Dim ValueSplit() As String
        For x = 0 To ObjectCount - 1
            ValueSplit = Split(ObjectBase(x).ToString, "|")
            Dim MyFont As String
            ' Field 25 holds the font name, which is normalized through CheckFontName.
            MyFont = ValueSplit(25)
            MyFont = CheckFontName(MyFont)
            ' The checked name is written back into field 25 of object x through ObjectChange.
            ObjectChange(x, 25, MyFont, True)
        Next
    End Sub
End Module
