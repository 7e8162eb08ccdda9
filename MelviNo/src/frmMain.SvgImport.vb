Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Imports an SVG file into the current page, the inverse of SvgSaveConstruct. GrafS reads the
    ''' file into one tab-separated line per shape, and each line becomes one object: rect 1300
    ''' (1355 when it has rx or ry), ellipse 1335, a vertical or horizontal line 1100 or 1110, text
    ''' 1700, and any other line, polyline, polygon and path a freehand 700. One undo point covers
    ''' the whole import.
    ''' </summary>
    Friend Sub SvgOpenConstruct(ByVal FileName As String)
        On Error Resume Next

        Dim SvgReader As New Global.GrafS.Fusion
        Dim LongString As String = SvgReader.OpenFile(FileName)

        ' GrafS answers "Code #10001" to "Code #10005" when the file is missing, empty, no SVG, or
        ' holds no shape it reads.
        Select Case Strings.Left(LongString, Len("Code #"))
            Case "Code #"
                MsgBox(mLang.I10010A & vbNewLine & vbNewLine & LongString & vbNewLine & FileName, MsgBoxStyle.Critical, Guardian.ApplicationTitle)
                Exit Sub
        End Select

        Cursor.Current = Cursors.WaitCursor

        ' The tool is cleared first, ResetAll as the inserts do and StateOf 0 as ImportLibrary does,
        ' so SetSettings neither copies the current style into the new objects nor measures the
        ' tool's text.
        ResetAll()
        StateOf = 0
        CursorsSetup(Cursors.Arrow)
        UndoPoint()

        For Each LineOf As String In Split(LongString, vbNewLine)
            Dim KindOf As String = Split(LineOf, vbTab)(0)
            Dim CodeOf As Integer = 700
            Dim xOf, yOf, wOf, hOf As Integer
            Dim FigureString As String = "1030,0,0,0,0,2,2,0,0"
            Dim PointString As String = ""
            Dim ModelOf As String = "1000"
            Dim CloseOf As String = "1"
            Dim TextOf As String = ""
            Dim FontName As String = SvgValueOf(LineOf, "FontName", "Arial")
            Dim FontSize As Single = Val(SvgValueOf(LineOf, "FontSize", "12"))

            ' Pens are "width,A,R,G,B". A path line carries no colours, so it gets the defaults
            ' GrafS gives every other kind: black fill and stroke, width 1.
            Dim PenWidth As Integer = Val(SvgValueOf(LineOf, "stroke-width", "1"))
            Dim FillPen As String = PenWidth & "," & SvgReader.HtmlToColor(SvgValueOf(LineOf, "fill", "#000000"))
            Dim StrokePen As String = PenWidth & "," & SvgReader.HtmlToColor(SvgValueOf(LineOf, "stroke", "#000000"))

            Select Case KindOf
                Case "rect"
                    CodeOf = 1300
                    xOf = Val(SvgValueOf(LineOf, "x1"))
                    yOf = Val(SvgValueOf(LineOf, "y1"))
                    wOf = Val(SvgValueOf(LineOf, "width"))
                    hOf = Val(SvgValueOf(LineOf, "height"))
                    ' GrafS writes rx and ry together, one of them maybe empty. The rounded
                    ' rectangle takes the radius for its four corners A-D, as SvgSaveConstruct
                    ' writes corner A back as rx.
                    Dim RadiusOf As Integer = Math.Max(Val(SvgValueOf(LineOf, "rx")), Val(SvgValueOf(LineOf, "ry")))
                    If RadiusOf > 0 Then
                        CodeOf = 1355
                        FigureString = "1030," & RadiusOf & "," & RadiusOf & "," & RadiusOf & "," & RadiusOf & ",2,2,0,0"
                    End If

                Case "ellipse"
                    CodeOf = 1335
                    Dim RadiusX As Integer = Val(SvgValueOf(LineOf, "rx"))
                    Dim RadiusY As Integer = Val(SvgValueOf(LineOf, "ry"))
                    xOf = Val(SvgValueOf(LineOf, "cx")) - RadiusX
                    yOf = Val(SvgValueOf(LineOf, "cy")) - RadiusY
                    wOf = RadiusX * 2
                    hOf = RadiusY * 2

                Case "line"
                    Dim X1 As Integer = Val(SvgValueOf(LineOf, "x1"))
                    Dim Y1 As Integer = Val(SvgValueOf(LineOf, "y1"))
                    Dim X2 As Integer = Val(SvgValueOf(LineOf, "x2"))
                    Dim Y2 As Integer = Val(SvgValueOf(LineOf, "y2"))
                    ' Line objects are one pixel wide across their direction, as SetSettings makes
                    ' them; a slanted line becomes an open two-point freehand.
                    Select Case True
                        Case X1 = X2
                            CodeOf = 1100
                            xOf = X1 : yOf = Math.Min(Y1, Y2) : wOf = 1 : hOf = Math.Abs(Y2 - Y1)
                        Case Y1 = Y2
                            CodeOf = 1110
                            xOf = Math.Min(X1, X2) : yOf = Y1 : wOf = Math.Abs(X2 - X1) : hOf = 1
                        Case Else
                            PointString = X1 & "," & Y1 & "#" & X2 & "," & Y2
                            CloseOf = "0"
                    End Select

                Case "text"
                    CodeOf = 1700
                    ' The text is the rest of its field, so "=" and ":" inside it are kept. A "|"
                    ' would shift the record's fields, so it is dropped as SetSettings does.
                    TextOf = Replace(Split(Split(LineOf, "TextString:")(1), vbTab)(0), "|", "")
                    Dim MeasureOf() As String = Split(GraphicsTextMeasure(TextOf, FontName, FontSize, FontStyle.Regular), "|")
                    xOf = Val(SvgValueOf(LineOf, "x1"))
                    yOf = Val(SvgValueOf(LineOf, "y1"))
                    wOf = Val(MeasureOf(0))
                    hOf = Val(MeasureOf(1))

                Case "polyline"
                    PointString = SvgValueOf(LineOf, "points", "")
                    CloseOf = "0"

                Case "polygon"
                    PointString = SvgValueOf(LineOf, "points", "")

                Case "path"
                    ' GrafS writes each path point as "x,y,x,y", the two-point entries of model 1010.
                    PointString = SvgValueOf(LineOf, "d", "")
                    ModelOf = "1010"

                Case Else
                    Continue For
            End Select

            If CodeOf = 700 Then
                ' Only "x,y" entries are kept: GrafS lets the attributes after points run into
                ' the same field. The box of the kept points is the object's place.
                Dim KeptString As String = ""
                Dim Left1 As Single = Single.MaxValue, Top1 As Single = Single.MaxValue
                Dim Right1 As Single = Single.MinValue, Bottom1 As Single = Single.MinValue
                For Each EntryOf As String In Split(PointString, "#")
                    Dim PartOf() As String = Split(EntryOf, ",")
                    If UBound(PartOf) >= 1 AndAlso IsNumeric(PartOf(0)) AndAlso IsNumeric(PartOf(1)) Then
                        KeptString = KeptString & EntryOf & "#"
                        For j As Integer = 0 To UBound(PartOf) - 1 Step 2
                            Left1 = Math.Min(Left1, Val(PartOf(j))) : Right1 = Math.Max(Right1, Val(PartOf(j)))
                            Top1 = Math.Min(Top1, Val(PartOf(j + 1))) : Bottom1 = Math.Max(Bottom1, Val(PartOf(j + 1)))
                        Next
                    End If
                Next
                If KeptString = "" Then Continue For
                PointString = Strings.Left(KeptString, Len(KeptString) - 1)
                xOf = Left1 : yOf = Top1
                wOf = Math.Max(1, Right1 - Left1) : hOf = Math.Max(1, Bottom1 - Top1)
            End If

            ' The record is built from the cleared tool state, then its SVG fields are set. A size
            ' under 1 makes SetSettings return "Error", which ObjectAdd does not store; the changes
            ' below then find no record at IndexOf and do nothing.
            Dim IndexOf As Integer = ObjectBase.Count
            ObjectAdd(SetSettings(False, GenerateIdentity(), CodeOf, xOf, yOf, wOf, hOf), False)
            ' Keeps successive GenerateIdentity calls at least 10 ms apart.
            Threading.Thread.Sleep(10)

            Select Case CodeOf
                Case 1300, 1335, 1355
                    ' Field 1 "1" fills with pen 45 and frames with pen 47.
                    ObjectChange(IndexOf, 1, "1", False)
                    ObjectChange(IndexOf, 10, FigureString, False)
                    ObjectChange(IndexOf, 45, FillPen, False)
                    ObjectChange(IndexOf, 47, StrokePen, False)

                Case 1100, 1110
                    ObjectChange(IndexOf, 47, StrokePen, False)

                Case 1700
                    ObjectChange(IndexOf, 25, FontName, False)
                    ObjectChange(IndexOf, 27, CStr(FontSize), False)
                    ObjectChange(IndexOf, 28, TextOf, False)
                    ObjectChange(IndexOf, 48, FillPen, False)
                    ObjectChange(IndexOf, 50, StrokePen, False)

                Case 700
                    ' A closed freehand (field 1 "2") is filled with pen 45 and framed with 47; an
                    ' open one is drawn with pen 45 alone. Field 13 "1" locks the finished drawing,
                    ' and field 14 is draw mode 0 (lines) with the close flag.
                    Select Case CloseOf
                        Case "1"
                            ObjectChange(IndexOf, 1, "2", False)
                            ObjectChange(IndexOf, 45, FillPen, False)
                        Case Else
                            ObjectChange(IndexOf, 1, "0", False)
                            ObjectChange(IndexOf, 45, StrokePen, False)
                    End Select
                    ObjectChange(IndexOf, 10, ModelOf & ",0,0,0,0,2,2,0,0", False)
                    ObjectChange(IndexOf, 12, PointString, False)
                    ObjectChange(IndexOf, 13, "1", False)
                    ObjectChange(IndexOf, 14, "0," & CloseOf & ",0,0,0,0,0,0,0,0", False)
                    ObjectChange(IndexOf, 47, StrokePen, False)
            End Select
        Next

        ChangesOf = True
        UpdateChanges(Require.ObjectModify)

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns the value of "KeyOf:value" in one GrafS line, whose fields are parted by tabs and
    ''' whose values inside a field are parted by "=", or DefaultOf when the line has none. For
    ''' example, "x1" in "rect	x1:10=y1:20=width:100=height:50" gives "10".
    ''' </summary>
    Private Function SvgValueOf(ByVal LineOf As String, ByVal KeyOf As String, Optional ByVal DefaultOf As String = "0") As String
        For Each FieldOf As String In Split(LineOf, vbTab)
            For Each PartOf As String In Split(FieldOf, "=")
                If PartOf.StartsWith(KeyOf & ":") Then Return Mid(PartOf, Len(KeyOf) + 2)
            Next
        Next
        Return DefaultOf
    End Function

End Class
