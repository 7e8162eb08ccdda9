''' <summary>
''' Reads an SVG file and flattens its shapes into a tab-separated text list, and also picks out a
''' generator comment, a description and the root size. OpenFile loads and normalizes the text,
''' resets the public fields and passes the text to TryStructure. TryStructure cuts the text into
''' one piece per rect, ellipse, line, text, polygon, polyline and path tag, and sends each cleaned
''' piece to OpenStructure. OpenStructure appends one record to the shared LongString field, using
''' FixString to strip markup from values, HtmlToColor for ARGB values, and FixPath and AddToPath to
''' turn path data into point lists. Every method runs under On Error Resume Next, so a failing
''' statement is skipped and does not end the parse.
''' </summary>
Public Class Fusion
    ''' <summary>
    ''' Holds the body of the first XML comment in the file, with double quotes and any
    ''' case-sensitive "Generator:" label removed. It is overwritten only when that text is not
    ''' empty after trimming.
    ''' </summary>
    Public GeneratorOf As String = ""
    ''' <summary>
    ''' Holds the text of the first desc element, cleaned the same way as GeneratorOf but with no
    ''' label removed.
    ''' </summary>
    Public TitelOf As String = ""
    ''' <summary>
    ''' Holds the width from the svg root tag as a string of digits. The value is cut at its first
    ''' dot and stripped of px, quotes and separators, so width="210.5px" is kept as "210".
    ''' </summary>
    Public SvgWidth As String = "0"
    ''' <summary>
    ''' Holds the same value for the height, stored as an Integer. Assigning the cleaned string
    ''' converts it, and the string initializer here converts to 0.
    ''' </summary>
    Public SvgHeight As Integer = "0"
    ''' <summary>
    ''' Output built by OpenStructure: one record per shape, each record a run of tab-terminated
    ''' fields ending in a line break. The shape kind is the first field, and name:value parts
    ''' inside one field are joined by "=".
    ''' </summary>
    Public LongString As String = ""

    ''' <summary>
    ''' Returns either one of the "Code #1000x" strings or the finished LongString, typed Object
    ''' because there is no As clause. Codes 10001 to 10004 reject the file before any field is
    ''' touched, and 10005 means no shape record was left after parsing.
    ''' </summary>
    Public Function OpenFile(ByVal FileName As String)
        ' Under this setting a statement that raises an error is skipped and the next one runs, so
        ' problems show up as result codes or missing fields and not as exceptions to the caller.
        On Error Resume Next

        Select Case System.IO.File.Exists(FileName)
            Case False
                OpenFile = "Code #10001"
                Exit Function
        End Select

        Dim str As String

        ' Reads the whole file at once, decoded as UTF-8. The file is opened read-only and shared
        ' for reading, so other readers are not blocked while it is open.
        Using fs As New IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read, 4096, IO.FileOptions.None)
            Using sr As IO.StreamReader = New IO.StreamReader(fs, System.Text.Encoding.UTF8)

                ' Set the stream position to the beginning of the file.
                fs.Seek(0, System.IO.SeekOrigin.Begin)
                str = sr.ReadToEnd()
                sr.Close()
            End Using

            fs.Close()
        End Using

        ' The checks run in order: empty text, then no opening svg tag, then no closing svg tag.
        ' Each test only looks for the substring anywhere in the text, so a tag inside a comment
        ' also satisfies it.
        Select Case str
            Case ""
                OpenFile = "Code #10002"
                Exit Function
        End Select


        Select Case str.Contains("<svg")
            Case False
                OpenFile = "Code #10003"
                Exit Function
        End Select


        Select Case str.Contains("</svg>")
            Case False
                OpenFile = "Code #10004"
                Exit Function
        End Select

        ' LongString has to be emptied first because TryStructure only ever appends to it.
        ' GeneratorOf is reset as well, so it stays empty when the new file has no
        ' comment.
        GeneratorOf = ""
        ' The early returns above all run before these resets, so a rejected file leaves the
        ' fields from the previous successful call in place.
        TitelOf = ""
        SvgWidth = "0"
        SvgHeight = "0"
        LongString = ""


        ' Tabs become spaces. Each spaced variant of a self-closing end that follows a quoted
        ' value is rewritten as quote, slash, ">" and a trailing space, so later cuts at ">" meet
        ' only one form.
        str = Replace(str, vbTab, " ")
        str = Replace(str, Chr(34) & "/ " & ">", Chr(34) & "/" & Chr(62) & " ")
        str = Replace(str, Chr(34) & "/" & "  " & ">", Chr(34) & "/" & Chr(62) & " ")
        str = Replace(str, Chr(34) & " / " & ">", Chr(34) & "/" & Chr(62) & " ")
        str = Replace(str, Chr(34) & " " & "/" & "  " & ">", Chr(34) & "/" & Chr(62) & " ")
        str = Replace(str, Chr(34) & " " & "/" & ">", Chr(34) & "/" & Chr(62) & " ")

        ' Runs of 3 to 22 spaces become line breaks, longest run first, so a whole run of up to 22
        ' spaces becomes one break. A run of 25 becomes a break plus 3 spaces, then a second
        ' break, and the two breaks are folded below.
        str = Replace(str, "                      ", vbNewLine)
        str = Replace(str, "                     ", vbNewLine)
        str = Replace(str, "                    ", vbNewLine)
        str = Replace(str, "                   ", vbNewLine)
        str = Replace(str, "                  ", vbNewLine)
        str = Replace(str, "                 ", vbNewLine)
        str = Replace(str, "                ", vbNewLine)
        str = Replace(str, "               ", vbNewLine)
        str = Replace(str, "              ", vbNewLine)
        str = Replace(str, "             ", vbNewLine)
        str = Replace(str, "            ", vbNewLine)
        str = Replace(str, "           ", vbNewLine)
        str = Replace(str, "          ", vbNewLine)
        str = Replace(str, "         ", vbNewLine)
        str = Replace(str, "        ", vbNewLine)
        str = Replace(str, "       ", vbNewLine)
        str = Replace(str, "      ", vbNewLine)
        str = Replace(str, "     ", vbNewLine)
        str = Replace(str, "    ", vbNewLine)
        str = Replace(str, "   ", vbNewLine)

        ' The pass above leaves no run of three or more spaces, so here a double space becomes
        ' one. Attributes then end up separated by single spaces for the later Split calls on " ".
        str = Replace(str, "     ", " ")
        str = Replace(str, "    ", " ")
        str = Replace(str, "   ", " ")
        str = Replace(str, "  ", " ")

        ' Spaces around "=" are removed so an attribute written as width = 30 becomes the single
        ' token width=30 when OpenStructure splits on spaces.
        str = Replace(str, " = ", "=")

        ' Consecutive line breaks are folded four, then three, then two at a time. For example,
        ' five breaks become two after the first replace and one after the last.
        str = Replace(str, vbNewLine & vbNewLine & vbNewLine & vbNewLine, vbNewLine)
        str = Replace(str, vbNewLine & vbNewLine & vbNewLine, vbNewLine)
        str = Replace(str, vbNewLine & vbNewLine, vbNewLine)

        ' Fills GeneratorOf, TitelOf, SvgWidth and SvgHeight, and appends the shape records to
        ' LongString.
        TryStructure(str)

        ' Every record ends in a tab and a line break, and removing both from the last record
        ' leaves no trailing separator. For example, "…stroke-width:1" followed by a tab and a
        ' break ends as "…stroke-width:1".
        Select Case Right(LongString, Len(vbNewLine))
            Case vbNewLine
                LongString = Left(LongString, Len(LongString) - Len(vbNewLine))
        End Select

        Select Case Right(LongString, Len(vbTab))
            Case vbTab
                LongString = Left(LongString, Len(LongString) - Len(vbTab))
        End Select

        ' An empty result means either no record was written, or the only ones were path records
        ' that OpenStructure removed again after AddToPath rejected their data.
        Select Case LongString
            Case ""
                LongString = "Code #10005"
        End Select


        Return LongString
    End Function

    ''' <summary>
    ''' Finds each element with plain substring searches, not an XML parser. The text is split on
    ''' "&lt;" plus the tag name, and each piece after a split runs up to the next such tag; a piece
    ''' that passes the checks is cleaned and sent to OpenStructure. Records come out grouped by
    ''' kind in the order of the blocks below, rect first and path last, and in document order
    ''' within each kind.
    ''' </summary>
    Private Sub TryStructure(ByVal ReedOf As String)
        On Error Resume Next
        Dim AR() As String

        ' Both comment delimiters must appear somewhere in the text. The value is the body of the
        ' first comment, since element 1 after splitting on "<!--" starts right after the first
        ' opener and the second split stops at the first closer.
        Select Case ReedOf.Contains("<" & "!--")
            Case True
                Select Case ReedOf.Contains("--" & ">")
                    Case True
                        AR = Split(ReedOf, "<" & "!--")
                        AR = Split(AR(1), "--" & ">")
                        Dim CommentOf As String = AR(0)
                        CommentOf = Replace(CommentOf, Chr(34), "")
                        CommentOf = Replace(CommentOf, vbTab, " ")
                        CommentOf = Replace(CommentOf, vbNewLine, " ")
                        ' The label match is case-sensitive. After it, double spaces are collapsed
                        ' and one space is trimmed from each end.
                        CommentOf = Replace(CommentOf, "Generator:", "")
                        CommentOf = Replace(CommentOf, "  ", " ")

                        Select Case Left(CommentOf, 1)
                            Case " "
                                CommentOf = Right(CommentOf, Len(CommentOf) - 1)
                        End Select

                        Select Case Right(CommentOf, 1)
                            Case " "
                                CommentOf = Left(CommentOf, Len(CommentOf) - 1)
                        End Select

                        ' An empty body leaves GeneratorOf as OpenFile reset it.
                        Select Case CommentOf
                            Case ""
                            Case Else
                                GeneratorOf = CommentOf
                        End Select
                End Select
        End Select

        ' Uses the same steps as the comment block. The text between the first desc start and end
        ' tags, without double quotes and with line breaks as spaces, becomes TitelOf when it is
        ' not empty.
        Select Case ReedOf.Contains("<" & "desc>")
            Case True
                Select Case ReedOf.Contains("</" & "desc>")
                    Case True
                        AR = Split(ReedOf, "<" & "desc>")
                        AR = Split(AR(1), "</" & "desc>")
                        Dim DefStr As String = AR(0)
                        DefStr = Replace(DefStr, Chr(34), "")
                        DefStr = Replace(DefStr, vbTab, " ")
                        DefStr = Replace(DefStr, vbNewLine, " ")
                        DefStr = Replace(DefStr, "  ", " ")

                        Select Case Left(DefStr, 1)
                            Case " "
                                DefStr = Right(DefStr, Len(DefStr) - 1)
                        End Select

                        Select Case Right(DefStr, 1)
                            Case " "
                                DefStr = Left(DefStr, Len(DefStr) - 1)
                        End Select

                        Select Case DefStr
                            Case ""
                            Case Else
                                TitelOf = DefStr
                        End Select
                End Select
        End Select

        ' All four tests look at the whole text, but the values are read only from the svg root
        ' tag, which is the text between the first "<svg" and the next ">".
        Select Case ReedOf.Contains("<" & "svg")
            Case True
                Select Case ReedOf.Contains(">")
                    Case True
                        Select Case ReedOf.Contains("width")
                            Case True
                                Select Case ReedOf.Contains("height")
                                    Case True
                                        AR = Split(ReedOf, "<" & "svg")
                                        AR = Split(AR(1), ">")

                                        Dim svgstr As String = AR(0)
                                        ' Takes what follows the first "width" in the root tag, up
                                        ' to the next space. For width="210.5px" height="100" that
                                        ' is ="210.5px", which is cut at the dot to ="210 and then
                                        ' stripped to 210.
                                        AR = Split(svgstr, "width")
                                        AR = Split(AR(1), " ")
                                        Dim WS As String = AR(0)
                                        ' Everything from the first dot on is dropped, so a
                                        ' fractional size keeps only its whole part.
                                        AR = Split(WS, ".")
                                        WS = AR(0)
                                        AR = Split(WS, ".")
                                        WS = AR(0)

                                        ' Removes unit, separator and quote characters. A unit
                                        ' other than px, such as mm, stays in the value.
                                        WS = Replace(WS, "px", "")
                                        WS = Replace(WS, "=", "")
                                        WS = Replace(WS, ";", "")
                                        WS = Replace(WS, ":", "")
                                        WS = Replace(WS, Chr(34), "")
                                        WS = Replace(WS, vbTab, " ")
                                        WS = Replace(WS, vbNewLine, " ")
                                        WS = Replace(WS, "  ", " ")

                                        Select Case Left(WS, 1)
                                            Case " "
                                                WS = Right(WS, Len(WS) - 1)
                                        End Select

                                        Select Case Right(WS, 1)
                                            Case " "
                                                WS = Left(WS, Len(WS) - 1)
                                        End Select

                                        SvgWidth = WS

                                        ' The height is read the same way, from the first "height"
                                        ' in the root tag, so height="100" gives 100.
                                        AR = Split(svgstr, "height")
                                        AR = Split(AR(1), " ")
                                        WS = AR(0)
                                        AR = Split(WS, ".")
                                        WS = AR(0)
                                        AR = Split(WS, ".")
                                        WS = AR(0)

                                        WS = Replace(WS, "px", "")
                                        WS = Replace(WS, "=", "")
                                        WS = Replace(WS, ";", "")
                                        WS = Replace(WS, ":", "")
                                        WS = Replace(WS, Chr(34), "")
                                        WS = Replace(WS, vbTab, " ")
                                        WS = Replace(WS, vbNewLine, " ")
                                        WS = Replace(WS, "  ", " ")

                                        Select Case Left(WS, 1)
                                            Case " "
                                                WS = Right(WS, Len(WS) - 1)
                                        End Select

                                        Select Case Right(WS, 1)
                                            Case " "
                                                WS = Left(WS, Len(WS) - 1)
                                        End Select

                                        ' Assigning the string to the Integer field converts it.
                                        ' If the conversion fails, the statement is skipped and
                                        ' the 0 set by OpenFile remains.
                                        SvgHeight = WS
                                End Select
                        End Select
                End Select
        End Select


        ' Each piece after splitting on "<rect" runs to the next "<rect", so the tests for width,
        ' height, x, y and ">" may be satisfied by text after the rect tag itself.
        Select Case ReedOf.Contains("<" & "rect")
            Case True
                AR = Split(ReedOf, "<" & "rect")
                ' Starts at 1 because element 0 is the text before the first rect tag.
                For SRI As Long = 1 To UBound(AR)
                    Dim SRString As String = AR(SRI)

                    Select Case SRString.Contains("width")
                        Case True
                            Select Case SRString.Contains("height")
                                Case True
                                    Select Case SRString.Contains("x")
                                        Case True
                                            Select Case SRString.Contains("y")
                                                Case True
                                                    Select Case SRString.Contains(">")
                                                        Case True
                                                            ' Double quotes are removed before the cut at the
                                                            ' first ">". So x="10" arrives as x=10, and the
                                                            ' piece keeps only this tag's attribute text, for
                                                            ' example x=10 y=20 width=30 height=40/ from a
                                                            ' self-closing tag.
                                                            SRString = Replace(SRString, Chr(34), "")
                                                            SRString = Replace(SRString, vbTab, " ")
                                                            SRString = Replace(SRString, vbNewLine, " ")
                                                            SRString = Replace(SRString, "  ", " ")
                                                            Dim BX() As String = Split(SRString, ">")
                                                            SRString = BX(0)

                                                            Select Case Left(SRString, 1)
                                                                Case " "
                                                                    SRString = Right(SRString, Len(SRString) - 1)
                                                            End Select

                                                            Select Case Right(SRString, 1)
                                                                Case " "
                                                                    SRString = Left(SRString, Len(SRString) - 1)
                                                            End Select

                                                            ' A tag whose attribute text trims to nothing is
                                                            ' skipped.
                                                            Select Case SRString
                                                                Case ""
                                                                    Continue For
                                                            End Select

                                                            ' The kind is put back in front, followed by a
                                                            ' space, so OpenStructure's first space-separated
                                                            ' token is "<rect".
                                                            OpenStructure("<" & "rect " & SRString)
                                                    End Select
                                            End Select
                                    End Select
                            End Select
                    End Select
                Next

        End Select

        ' Ellipses need "cx" and ">" in the piece and are cleaned the same way as rects. The loop
        ' starts at 0, so the text before the first ellipse tag goes through the same tests.
        Select Case ReedOf.Contains("<" & "ellipse")
            Case True
                AR = Split(ReedOf, "<" & "ellipse")
                For SRI As Long = 0 To UBound(AR)
                    Dim SRString As String = AR(SRI)

                    Select Case SRString.Contains("cx")
                        Case True
                            Select Case SRString.Contains(">")
                                Case True
                                    SRString = Replace(SRString, Chr(34), "")
                                    SRString = Replace(SRString, vbTab, " ")
                                    SRString = Replace(SRString, vbNewLine, " ")
                                    SRString = Replace(SRString, "  ", " ")
                                    Dim BX() As String = Split(SRString, ">")
                                    SRString = BX(0)

                                    Select Case Left(SRString, 1)
                                        Case " "
                                            SRString = Right(SRString, Len(SRString) - 1)
                                    End Select

                                    Select Case Right(SRString, 1)
                                        Case " "
                                            SRString = Left(SRString, Len(SRString) - 1)
                                    End Select

                                    Select Case SRString
                                        Case ""
                                            Continue For
                                    End Select

                                    OpenStructure("<" & "ellipse " & SRString)

                            End Select
                    End Select
                Next
        End Select

        ' Lines are handled like ellipses, with "x1" as the required attribute.
        Select Case ReedOf.Contains("<" & "line")
            Case True
                AR = Split(ReedOf, "<" & "line")
                For SRI As Long = 0 To UBound(AR)
                    Dim SRString As String = AR(SRI)

                    ' A piece that continues a longer tag name, such as linearGradient, is not a line.
                    Select Case Left(SRString, 1) Like "[A-Za-z]"
                        Case True
                            Continue For
                    End Select

                    Select Case SRString.Contains("x1")

                        Case True
                            Select Case SRString.Contains(">")
                                Case True
                                    SRString = Replace(SRString, Chr(34), "")
                                    SRString = Replace(SRString, vbTab, " ")
                                    SRString = Replace(SRString, vbNewLine, " ")
                                    SRString = Replace(SRString, "  ", " ")
                                    Dim BX() As String = Split(SRString, ">")
                                    SRString = BX(0)

                                    Select Case Left(SRString, 1)
                                        Case " "
                                            SRString = Right(SRString, Len(SRString) - 1)
                                    End Select

                                    Select Case Right(SRString, 1)
                                        Case " "
                                            SRString = Left(SRString, Len(SRString) - 1)
                                    End Select

                                    Select Case SRString
                                        Case ""
                                            Continue For
                                    End Select

                                    OpenStructure("<" & "line " & SRString)

                            End Select
                    End Select
                Next
        End Select

        ' Text pieces must contain "</text>" and are cut there instead of at the first ">". The
        ' attribute text, the ">" closing the start tag and the content therefore all reach
        ' OpenStructure, so x=5 y=9>Hi becomes "<text x=5 y=9>Hi".
        Select Case ReedOf.Contains("<" & "text")
            Case True
                AR = Split(ReedOf, "<" & "text")
                For SRI As Long = 0 To UBound(AR)
                    Dim SRString As String = AR(SRI)

                    Select Case SRString.Contains("</text>")
                        Case True
                            Select Case SRString.Contains(">")
                                Case True

                                    SRString = Replace(SRString, Chr(34), "")
                                    SRString = Replace(SRString, vbTab, " ")
                                    SRString = Replace(SRString, vbNewLine, " ")
                                    SRString = Replace(SRString, "  ", " ")
                                    Dim BX() As String = Split(SRString, "</text>")
                                    SRString = BX(0)

                                    Select Case Left(SRString, 1)
                                        Case " "
                                            SRString = Right(SRString, Len(SRString) - 1)
                                    End Select

                                    Select Case Right(SRString, 1)
                                        Case " "
                                            SRString = Left(SRString, Len(SRString) - 1)
                                    End Select

                                    Select Case SRString
                                        Case ""
                                            Continue For
                                    End Select

                                    OpenStructure("<" & "text " & SRString)

                            End Select
                    End Select
                Next
        End Select

        ' Polygons need "points" and ">", and the piece is cut at the first ">" like the other
        ' shapes.
        Select Case ReedOf.Contains("<" & "polygon")
            Case True
                AR = Split(ReedOf, "<" & "polygon")
                For SRI As Long = 0 To UBound(AR)
                    Dim SRString As String = AR(SRI)

                    Select Case SRString.Contains("points")
                        Case True
                            Select Case SRString.Contains(">")
                                Case True
                                    SRString = Replace(SRString, Chr(34), "")
                                    SRString = Replace(SRString, vbTab, " ")
                                    SRString = Replace(SRString, vbNewLine, " ")
                                    SRString = Replace(SRString, "  ", " ")
                                    Dim BX() As String = Split(SRString, ">")
                                    SRString = BX(0)

                                    Select Case Left(SRString, 1)
                                        Case " "
                                            SRString = Right(SRString, Len(SRString) - 1)
                                    End Select

                                    Select Case Right(SRString, 1)
                                        Case " "
                                            SRString = Left(SRString, Len(SRString) - 1)
                                    End Select

                                    Select Case SRString
                                        Case ""
                                            Continue For
                                    End Select

                                    OpenStructure("<" & "polygon " & SRString)

                            End Select
                    End Select
                Next

        End Select


        ' Polylines get their own block because "<polyline" does not contain "<line". The steps
        ' are the same as in the polygon block.
        Select Case ReedOf.Contains("<" & "polyline")
            Case True
                AR = Split(ReedOf, "<" & "polyline")
                For SRI As Long = 0 To UBound(AR)
                    Dim SRString As String = AR(SRI)

                    Select Case SRString.Contains("points")
                        Case True
                            Select Case SRString.Contains(">")
                                Case True
                                    SRString = Replace(SRString, Chr(34), "")
                                    SRString = Replace(SRString, vbTab, " ")
                                    SRString = Replace(SRString, vbNewLine, " ")
                                    SRString = Replace(SRString, "  ", " ")
                                    Dim BX() As String = Split(SRString, ">")
                                    SRString = BX(0)

                                    Select Case Left(SRString, 1)
                                        Case " "
                                            SRString = Right(SRString, Len(SRString) - 1)
                                    End Select

                                    Select Case Right(SRString, 1)
                                        Case " "
                                            SRString = Left(SRString, Len(SRString) - 1)
                                    End Select

                                    Select Case SRString
                                        Case ""
                                            Continue For
                                    End Select

                                    OpenStructure("<" & "polyline " & SRString)

                            End Select
                    End Select
                Next

        End Select


        ' Path pieces run up to the next "<path", so the exclusion tests below see everything
        ' until then, not just the path tag. In a document whose svg root comes before the first
        ' path, element 0 contains "<svg" and is rejected.
        Select Case ReedOf.Contains("<" & "path")
            Case True
                AR = Split(ReedOf, "<" & "path")
                For SRI As Long = 0 To UBound(AR)
                    Dim SRString As String = AR(SRI)
                    ' A piece is sent on only if it has "d", "=", ">" and a double quote, and
                    ' contains none of "<?xml", "<!--", "<svg" or "www".
                    Select Case SRString.Contains("d")
                        Case True
                            Select Case SRString.Contains("=")
                                Case True
                                    Select Case SRString.Contains(">")
                                        Case True
                                            Select Case SRString.Contains("<?xml")
                                                Case False
                                                    Select Case SRString.Contains("<" & "!--")
                                                        Case False
                                                            Select Case SRString.Contains("<" & "svg")
                                                                Case False
                                                                    Select Case SRString.Contains("www")
                                                                        Case False
                                                                            ' Unlike the other kinds, double quotes are kept and
                                                                            ' the piece is not cut at ">". OpenStructure finds
                                                                            ' the path data as the text between the first pair
                                                                            ' of quotes after "d=".
                                                                            Select Case SRString.Contains(Chr(34))
                                                                                Case True
                                                                                    SRString = Replace(SRString, vbTab, " ")
                                                                                    SRString = Replace(SRString, vbNewLine, " ")
                                                                                    SRString = Replace(SRString, "  ", " ")

                                                                                    Select Case Left(SRString, 1)
                                                                                        Case " "
                                                                                            SRString = Right(SRString, Len(SRString) - 1)
                                                                                    End Select

                                                                                    Select Case Right(SRString, 1)
                                                                                        Case " "
                                                                                            SRString = Left(SRString, Len(SRString) - 1)
                                                                                    End Select

                                                                                    Select Case SRString
                                                                                        Case ""
                                                                                            Continue For
                                                                                    End Select

                                                                                    OpenStructure("<" & "path " & SRString)
                                                                            End Select
                                                                    End Select
                                                            End Select
                                                    End Select
                                            End Select
                                    End Select
                            End Select
                    End Select

                Next


        End Select
    End Sub


    ''' <summary>
    ''' Appends one record for a tag string of the form "&lt;kind attributes". The kind is written
    ''' first, then a loop over the space-separated tokens adds fields as it meets them. Fill,
    ''' stroke and stroke-width come from their own tokens, while the head token triggers the
    ''' geometry fields for its kind, read from the whole string. Missing colors and width get
    ''' defaults at the end, except for paths.
    ''' </summary>
    Private Sub OpenStructure(ByVal StructureOf As String)
        Dim Writing As Boolean = True
        On Error Resume Next
        ' Records which of fill, stroke and stroke-width this tag has set, keyed by those names,
        ' so the defaults at the end are added only for the missing ones.
        Dim HasFill As New Collection
        HasFill.Clear()
        Dim NewString As String = ""
        Dim AR() As String
        Dim PSI As Long
        Dim AR2() As String
        Dim PathDone As Boolean = False


        ' Calls from TryStructure start with "<" plus the kind and a space, so FixString reduces
        ' the first token to the kind name. Any other first token returns without writing
        ' anything.
        AR = Split(StructureOf, " ")
        AR(0) = FixString(AR(0))
        Select Case LCase(AR(0))
            Case LCase("rect")
            Case LCase("ellipse")
            Case LCase("line")
            Case LCase("text")
            Case LCase("polygon")
            Case LCase("polyline")
            Case LCase("path")
            Case Else
                Exit Sub
        End Select


        ' The kind goes in lowercase as the record's first field. The path branch removes exactly
        ' this text again when it rejects the data.
        LongString = LongString & LCase(AR(0)) & vbTab
        NewString = StructureOf
        AR = Split(NewString, " ")
        ' Every token is tested against all of the branches below in turn, so one token may add
        ' more than one field.
        For SRI As Long = 0 To UBound(AR)
            Dim SRString As String = AR(SRI)

            ' Removing "fill-" first keeps tokens such as fill-opacity=0.5 out. A token such as
            ' fill=#FF0000 passes and is written lowercase as fill:#ff0000=ARGB:255,255,0,0.
            Select Case Replace(LCase(SRString), LCase("fill-"), "").Contains(LCase("fill"))
                Case True
                    AR2 = Split(LCase(SRString), LCase("fill"))
                    AR2(1) = FixString(AR2(1))

                    ' A value of none is written as opaque black, so fill=none gives
                    ' fill:#000000=ARGB:255,0,0,0.
                    Select Case LCase(AR2(1))
                        Case LCase("none")
                            AR2(1) = "#000000"
                    End Select

                    ' A second fill token raises an error on the duplicate key. That error is
                    ' passed over, and the field below is still written.
                    HasFill.Add("fill", "fill")
                    LongString = LongString & "fill:" & AR2(1) & "=ARGB:" & HtmlToColor(AR2(1)) & vbTab
            End Select

            ' Stroke follows the same rule: stroke-linecap and stroke-width do not pass, while
            ' stroke=blue gives stroke:blue=ARGB:255,0,0,255.
            Select Case Replace(LCase(SRString), LCase("stroke-"), "").Contains(LCase("stroke"))
                Case True
                    Select Case LCase(SRString).Contains(LCase("stroke-width"))
                        Case False
                            AR2 = Split(LCase(SRString), LCase("stroke"))
                            AR2(1) = FixString(AR2(1))

                            Select Case LCase(AR2(1))
                                Case LCase("none")
                                    AR2(1) = "#000000"
                            End Select

                            HasFill.Add("stroke", "stroke")
                            LongString = LongString & "stroke:" & AR2(1) & "=ARGB:" & HtmlToColor(AR2(1)) & vbTab
                    End Select
            End Select

            ' The width is copied as written after FixString, with no unit handling, so
            ' stroke-width=2px gives stroke-width:2px.
            Select Case LCase(SRString).Contains(LCase("stroke-width"))
                Case True
                    AR2 = Split(LCase(SRString), LCase("stroke-width"))
                    AR2(1) = FixString(AR2(1))
                    HasFill.Add("stroke-width", "stroke-width")
                    LongString = LongString & "stroke-width:" & AR2(1) & vbTab
            End Select

            ' Fires only on a token that is exactly "<line" (in any case), the leading token of a
            ' line tag; "<polyline" is not that token, so polylines get no x1 fields. For example,
            ' x1=10 y1=20 x2=30 y2=40 gives x1:10=y1:20=x2:30=y2:40.
            Select Case LCase(SRString).Contains(LCase("<" & "polyline"))
                Case False
                    Select Case LCase(SRString) = LCase("<" & "line")
                        Case True
                            AR2 = Split(LCase(NewString), LCase("x1"))
                            AR2(1) = FixString(AR2(1))
                            AR2 = Split(LCase(AR2(1)), " ")
                            Dim X1 As String = AR2(0)

                            AR2 = Split(LCase(NewString), LCase("y1"))
                            AR2(1) = FixString(AR2(1))
                            AR2 = Split(LCase(AR2(1)), " ")
                            Dim Y1 As String = AR2(0)

                            AR2 = Split(LCase(NewString), LCase("x2"))
                            AR2(1) = FixString(AR2(1))
                            AR2 = Split(LCase(AR2(1)), " ")
                            Dim X2 As String = AR2(0)

                            AR2 = Split(LCase(NewString), LCase("y2"))
                            AR2(1) = FixString(AR2(1))
                            AR2 = Split(LCase(AR2(1)), " ")
                            Dim Y2 As String = AR2(0)

                            Dim DefStr As String = "x1:" & X1 & "=" & "y1:" & Y1 & "=" & "x2:" & X2 & "=" & "y2:" & Y2
                            LongString = LongString & DefStr & vbTab
                    End Select
                Case True

            End Select

            ' Fires on the head token "<ellipse". Each value is the first word after the first
            ' occurrence of its name in the whole tag string, so cx=50 cy=40 rx=20 ry=10 gives
            ' cx:50=cy:40=rx:20=ry:10.
            Select Case LCase(SRString).Contains(LCase("ellipse"))

                Case True
                    AR2 = Split(LCase(NewString), LCase("cx"))
                    AR2(1) = FixString(AR2(1))
                    AR2 = Split(LCase(AR2(1)), " ")
                    Dim CX As String = AR2(0)

                    AR2 = Split(LCase(NewString), LCase("cy"))
                    AR2(1) = FixString(AR2(1))
                    AR2 = Split(LCase(AR2(1)), " ")
                    Dim CY As String = AR2(0)

                    AR2 = Split(LCase(NewString), LCase("rx"))
                    AR2(1) = FixString(AR2(1))
                    AR2 = Split(LCase(AR2(1)), " ")
                    Dim RX As String = AR2(0)

                    AR2 = Split(LCase(NewString), LCase("ry"))
                    AR2(1) = FixString(AR2(1))
                    AR2 = Split(LCase(AR2(1)), " ")
                    Dim RY As String = AR2(0)

                    Dim DefStr As String = "cx:" & CX & "=" & "cy:" & CY & "=" & "rx:" & RX & "=" & "ry:" & RY
                    LongString = LongString & DefStr & vbTab
            End Select
            ' Fires on the head token "<rect". It writes the position as x1 and y1, then width and
            ' height, and adds rx and ry when either corner radius is present.
            Select Case LCase(SRString).Contains(LCase("rect"))
                Case True
                    Dim SX As String = NewString
                    Dim RX As String = ""
                    Dim ARPX() As String = Split(NewString, " ")
                    ' Among the tokens containing "x", one containing "rx" supplies the corner
                    ' radius, and the last of the others is kept as the x token.
                    For PSI = 0 To UBound(ARPX)
                        Select Case LCase(ARPX(PSI)).Contains(LCase("x"))
                            Case True

                                Select Case LCase(ARPX(PSI)).Contains(LCase("rx"))
                                    Case True
                                        RX = ARPX(PSI)
                                        AR2 = Split(LCase(RX), LCase("rx"))
                                        AR2(1) = FixString(AR2(1))
                                        AR2 = Split(LCase(AR2(1)), " ")
                                        RX = AR2(0)
                                        RX = FixString(RX)
                                        Continue For
                                End Select

                                SX = ARPX(PSI)
                        End Select
                    Next

                    ' The x value is what follows the first "x" in that token, so x=10 gives 10.
                    AR2 = Split(LCase(SX), LCase("x"))
                    AR2(1) = FixString(AR2(1))
                    AR2 = Split(LCase(AR2(1)), " ")
                    Dim SXX As String = AR2(0)


                    Dim RY As String = ""


                    ' The y value is read from tokens starting with "y" or "ry": ry tokens are kept
                    ' apart, and the last other token starting with "y" wins.
                    ARPX = Split(NewString, " ")
                    For PSI = 0 To UBound(ARPX)

                        Select Case LCase(ARPX(PSI)).StartsWith(LCase("y")) OrElse LCase(ARPX(PSI)).StartsWith(LCase("ry"))
                            Case True

                                Select Case LCase(ARPX(PSI)).Contains(LCase("ry"))
                                    Case True
                                        RY = ARPX(PSI)
                                        AR2 = Split(LCase(RY), LCase("ry"))
                                        AR2(1) = FixString(AR2(1))
                                        AR2 = Split(LCase(AR2(1)), " ")
                                        RY = AR2(0)
                                        RY = FixString(RY)
                                        Continue For
                                End Select

                                SX = ARPX(PSI)
                        End Select
                    Next


                    ' The y token found by the loop above is read the same way, so y=20 gives 20.
                    AR2 = Split(LCase(SX), LCase("y"))
                    AR2(1) = FixString(AR2(1))
                    AR2 = Split(LCase(AR2(1)), " ")
                    Dim SYR As String = AR2(0)

                    Dim SW As String

                    ' Uses the last token that holds "width" but not "stroke-width", so a stroke
                    ' width does not replace the rect width.
                    ARPX = Split(NewString, " ")
                    For PSI = 0 To UBound(ARPX)
                        Select Case LCase(ARPX(PSI)).Contains(LCase("width"))
                            Case True
                                Select Case LCase(ARPX(PSI)).Contains(LCase("stroke-width"))
                                    Case False
                                        SX = ARPX(PSI)
                                End Select
                        End Select
                    Next

                    AR2 = Split(LCase(SX), LCase("width"))
                    AR2(1) = FixString(AR2(1))
                    AR2 = Split(LCase(AR2(1)), " ")
                    SW = AR2(0)

                    ' The height is read from the first "height" in the whole tag string. For "…
                    ' height=40 rx=5/", FixString gives "40 rx5" and the first word is 40.
                    AR2 = Split(LCase(NewString), LCase("height"))
                    AR2(1) = FixString(AR2(1))
                    AR2 = Split(LCase(AR2(1)), " ")
                    Dim SH As String = AR2(0)


                    ' If either radius was found, both radius fields are written, with the absent
                    ' one empty. For example, x=10 y=20 width=30 height=40 rx=5 gives
                    ' x1:10=y1:20=width:30=height:40=rx:5=ry:.
                    Dim DoW As Boolean = False

                    Select Case RX
                        Case ""
                        Case Else
                            DoW = True
                    End Select

                    Select Case RY
                        Case ""
                        Case Else
                            DoW = True
                    End Select


                    Dim DefStr As String = "x1:" & SXX & "=" & "y1:" & SYR & "=" & "width:" & SW & "=" & "height:" & SH

                    Select Case DoW
                        Case True
                            LongString = LongString & DefStr & "=" & "rx:" & RX & "=" & "ry:" & RY & vbTab
                        Case Else
                            LongString = LongString & DefStr & vbTab
                    End Select

            End Select

            Select Case LCase(SRString).Contains(LCase("text"))

                Case True
                    ' Fires on the head token "<text". Only a matrix transform sets the position;
                    ' without one, x1 and y1 stay "0".
                    Dim X1 As String = "0"
                    Dim Y1 As String = "0"
                    ' The fifth and sixth matrix numbers, its translation, become the position.
                    ' matrix(1 0 0 1 120.5 80) gives the list 1, 0, 0, 1, 120.5, 80, so x1 is
                    ' 120.5 and y1 is 80 before truncation.
                    Select Case LCase(NewString).Contains(LCase("matrix"))
                        Case True
                            AR2 = Split(LCase(NewString), LCase("matrix"))
                            AR2 = Split(LCase(AR2(1)), LCase(")"))
                            AR2 = Split(LCase(AR2(0)), LCase("("))
                            AR2 = Split(LCase(AR2(1)), LCase(" "))
                            X1 = FixString(AR2(4))
                            Y1 = FixString(AR2(5))


                            ' Fractions are dropped at a dot or a comma, so 120.5 becomes 120, and
                            ' 120,5 also becomes 120.
                            Select Case X1.Contains(".")
                                Case True
                                    AR2 = Split(X1, ".")
                                    X1 = AR2(0)
                            End Select

                            Select Case X1.Contains(",")
                                Case True
                                    AR2 = Split(X1, ",")
                                    X1 = AR2(0)
                            End Select


                            Select Case Y1.Contains(".")
                                Case True
                                    AR2 = Split(Y1, ".")
                                    Y1 = AR2(0)
                            End Select

                            Select Case Y1.Contains(",")
                                Case True
                                    AR2 = Split(Y1, ",")
                                    Y1 = AR2(0)
                            End Select
                        Case False
                            Select Case LCase(NewString).Contains(LCase("x1"))
                            End Select
                            Select Case LCase(NewString).Contains(LCase("y1"))
                            End Select
                    End Select

                    ' Arial is used unless the tag has a font-family with a name in single quotes.
                    ' Double quotes were already stripped, so only a single-quoted name survives,
                    ' and font-family='My Font' gives My Font.
                    Dim FontName As String = "Arial"
                    Select Case LCase(NewString).Contains(LCase("font-family"))
                        Case True
                            ' This split uses StructureOf as given, not lowercased, so it matches
                            ' only the lowercase spelling of the attribute.
                            AR2 = Split(StructureOf, LCase("font-family"))

                            Select Case LCase(AR2(1)).Contains(LCase("'"))
                                Case True
                                    AR2 = Split(AR2(1), LCase("'"))
                                    FontName = FixString(AR2(1))
                            End Select


                        Case False
                            Select Case LCase(NewString).Contains(LCase("font"))

                            End Select
                    End Select

                    Dim FontSize As String = "12"
                    Select Case LCase(NewString).Contains(LCase("font-size"))
                        Case True
                            ' Takes the first word after font-size, up to the next ">" or space.
                            ' For example, font-size=14 fill=red gives "14".
                            AR2 = Split(LCase(StructureOf), LCase("font-size"))
                            AR2 = Split(AR2(1), LCase(">"))
                            AR2 = Split(FixString(AR2(0)), " ")
                            FontSize = FixString(AR2(0))
                    End Select

                    ' The content is whatever follows the last ">" in the tag string, with one
                    ' space trimmed at each end, so "<text x=5 y=9>Hello world" gives Hello world.
                    Dim TST As String = ""
                    Select Case NewString.Contains(">")
                        Case True
                            Dim PSI5 As Integer = NewString.LastIndexOf(">") + 1
                            TST = Right(NewString, Len(NewString) - PSI5)
                            Select Case Left(TST, 1)
                                Case " "
                                    TST = Right(TST, Len(TST) - 1)
                            End Select

                            Select Case Right(TST, 1)
                                Case " "
                                    TST = Left(TST, Len(TST) - 1)
                            End Select
                    End Select

                    Select Case LCase(NewString).Contains(LCase("</text>"))
                        Case True
                            AR2 = Split(NewString, LCase("</text>"))
                            AR2 = Split(AR2(0), LCase(">"))
                            TST = AR2(1)

                    End Select

                    ' With the matrix example and no font attributes, the fields read
                    ' x1:120=y1:80=FontName:Arial=FontSize:12=TextString: followed by the content.
                    Dim DefStr As String = "x1:" & X1 & "=" & "y1:" & Y1

                    LongString = LongString & DefStr & "=" & "FontName:" & FontName & "=" & "FontSize:" & FontSize & "=" & "TextString:" & TST & vbTab


            End Select

            ' Fires on the head token "<path". The data is taken from the lowercased string after
            ' the first "d=", up to the next ">", and then between the first pair of double
            ' quotes.
            Select Case LCase(SRString).Contains(LCase("path"))
                Case True
                    Select Case LCase(NewString).Contains(LCase("d="))
                        Case True
                            AR2 = Split(LCase(NewString), LCase("d="))

                            Select Case AR2(1).Contains(">")
                                Case True
                                    AR2 = Split(AR2(1), ">")
                            End Select

                            ' For d="m10 20l30 40z" fill="red"/, the quote split gives m10 20l30
                            ' 40z, which FixPath turns into M10 20 L30 40 Z.
                            Select Case AR2(0).Contains(Chr(34))
                                Case True
                                    AR2 = Split(AR2(0), Chr(34))
                                    AR2 = Split(AR2(1), Chr(34))
                                    AR2(0) = FixString(AR2(0))
                                    AR2(0) = FixPath(AR2(0))

                                    Select Case AR2(0)
                                        Case ""
                                            AR2(0) = "0"
                                    End Select

                                    ' AddToPath returns an empty string when it keeps no points.
                                    ' The second call below repeats the same conversion for the
                                    ' text actually written.
                                    Dim PathOf As String = AddToPath(AR2(0))

                                    Select Case PathOf
                                        Case ""
                                            ' Only the kind has been written for this record,
                                            ' because the head token is the first token and this
                                            ' branch ends the loop. Removing "path" and its tab
                                            ' and leaving before the line break therefore drops
                                            ' the whole record. Data with any minus sign gets an
                                            ' empty string from FixPath, which becomes "0" above
                                            ' and then ends up here.
                                            LongString = Left(LongString, Len(LongString) - Len("path" & vbTab))
                                            Exit Sub
                                        Case Else
                                            LongString += "d:" & AddToPath(AR2(0)) & vbTab
                                    End Select
                            End Select
                        Case Else

                    End Select
                    ' Ends the token loop at the head token, so a path record never gets fill,
                    ' stroke or stroke-width fields, either from its tokens or from the defaults
                    ' below.
                    PathDone = True
                    Exit For
            End Select

            ' Fires on the token that holds "points". Everything after the first "points" in the
            ' tag string is cleaned by FixString and its spaces become "#", so points=0,0 10,0
            ' 10,10 at the end of the tag gives points:0,0#10,0#10,10.
            Select Case LCase(SRString).Contains(LCase("points"))
                Case True
                    AR2 = Split(LCase(NewString), LCase("points"))
                    AR2(1) = FixString(AR2(1))
                    AR2(1) = Replace(AR2(1), " ", "#")
                    AR2(1) = Replace(AR2(1), "##", "#")
                    Select Case AR2(1)
                        Case ""
                            AR2(1) = "0"
                    End Select
                    LongString = LongString & "points" & ":" & AR2(1) & vbTab
            End Select
        Next

        ' For non-path records, fill and stroke default to opaque black and stroke-width defaults
        ' to 1 when no token set them. A bare rect therefore ends with
        ' fill:#000000=ARGB:255,0,0,0, the same stroke value, and stroke-width:1.
        Select Case PathDone
            Case False
                Select Case HasFill.Contains("fill")
                    Case False
                        LongString = LongString & "fill:#000000=ARGB:" & HtmlToColor("#000000") & vbTab
                End Select

                Select Case HasFill.Contains("stroke")
                    Case False
                        LongString = LongString & "stroke:" & "#000000=ARGB:" & HtmlToColor("#000000") & vbTab
                End Select

                Select Case HasFill.Contains("stroke-width")
                    Case False
                        LongString = LongString & "stroke-width:" & "1" & vbTab
                End Select
        End Select


        ' Each record ends with its last field's tab followed by a line break. OpenFile trims
        ' these only from the final record.
        LongString = LongString & vbNewLine


    End Sub


    ''' <summary>
    ''' Strips markup from an attribute remainder. Double quotes, "=", ":", ";", "&lt;", "&gt;" and
    ''' "/" are removed wherever they appear, "##" becomes "#", and one space is trimmed at each
    ''' end, so ="#ff0000"/ becomes #ff0000. Because the removal covers the whole string, callers
    ''' that pass the rest of a tag take the first space-separated word afterwards.
    ''' </summary>
    Private Function FixString(ByVal StringOf As String)
        On Error Resume Next
        StringOf = Replace(StringOf, Chr(32), " ")
        StringOf = Replace(StringOf, Chr(34), "")
        StringOf = Replace(StringOf, "=", "")
        StringOf = Replace(StringOf, ":", "")
        StringOf = Replace(StringOf, ";", "")
        StringOf = Replace(StringOf, "<", "")
        StringOf = Replace(StringOf, ">", "")
        StringOf = Replace(StringOf, "/", "")
        StringOf = Replace(StringOf, "##", "#")

        Select Case Left(StringOf, 1)
            Case " "
                StringOf = Right(StringOf, Len(StringOf) - 1)
        End Select

        Select Case Right(StringOf, 1)
            Case " "
                StringOf = Left(StringOf, Len(StringOf) - 1)
        End Select


        Return StringOf
    End Function

    ''' <summary>
    ''' Uppercases path data, puts a space before each command letter C, M, Z, L, H, V, S, Q, T and
    ''' A, then collapses spaces and trims one at each end. For example, m10 20l30 40z becomes M10
    ''' 20 L30 40 Z.
    ''' </summary>
    Private Function FixPath(ByVal StringOf As String)
        On Error Resume Next
        StringOf = UCase(StringOf)
        StringOf = Replace(StringOf, "C", " C")
        StringOf = Replace(StringOf, "M", " M")
        StringOf = Replace(StringOf, "Z", " Z")
        StringOf = Replace(StringOf, "L", " L")
        StringOf = Replace(StringOf, "H", " H")
        StringOf = Replace(StringOf, "V", " V")
        StringOf = Replace(StringOf, "S", " S")
        StringOf = Replace(StringOf, "Q", " Q")
        StringOf = Replace(StringOf, "T", " T")
        StringOf = Replace(StringOf, "A", " A")
        StringOf = Replace(StringOf, "    ", " ")
        StringOf = Replace(StringOf, "   ", " ")
        StringOf = Replace(StringOf, "  ", " ")

        ' The check comes after the spacing, so a minus sign anywhere in the data makes the result
        ' empty.
        Select Case StringOf.Contains("-")
            Case True
                Return ""
        End Select

        Select Case Left(StringOf, 1)
            Case " "
                StringOf = Right(StringOf, Len(StringOf) - 1)
        End Select

        Select Case Right(StringOf, 1)
            Case " "
                StringOf = Left(StringOf, Len(StringOf) - 1)
        End Select

        Return StringOf
    End Function

    ''' <summary>
    ''' Converts an HTML color string to "A,R,G,B", each channel from 0 to 255, using
    ''' ColorTranslator.FromHtml, so #ff0000 and red both give 255,255,0,0. The pen only holds the
    ''' color and is disposed before returning.
    ''' </summary>
    Public Function HtmlToColor(ByVal ColorStringOf As String) As String
        On Error Resume Next
        Dim Pen As New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 255, 255, 255))
        ' If FromHtml raises an error for the string, this assignment is skipped and the pen keeps
        ' its starting opaque white, giving 255,255,255,255.
        Pen.Color = System.Drawing.ColorTranslator.FromHtml(ColorStringOf)
        HtmlToColor = Pen.Color.A & "," & Pen.Color.R & "," & Pen.Color.G & "," & Pen.Color.B
        Pen.Dispose()
    End Function

    ''' <summary>
    ''' Turns FixPath output into a list of "x,y,x,y#" entries. It drops the command letters, reads
    ''' the numbers in pairs and keeps each distinct pair once in collection order. It puts the
    ''' first pair last and leaves out every pair whose first value is 0, so M10 20 L30 40 Z gives
    ''' 30,40,30,40#10,20,10,20#.
    ''' </summary>
    Private Function AddToPath(ByVal StringOf As String)

        On Error Resume Next

        ' Only uppercase letters are removed, which matches the uppercased text FixPath returns.
        StringOf = Replace(StringOf, "C", "")
        StringOf = Replace(StringOf, "M", "")
        StringOf = Replace(StringOf, "Z", "")
        StringOf = Replace(StringOf, "L", "")
        StringOf = Replace(StringOf, "H", "")
        StringOf = Replace(StringOf, "V", "")
        StringOf = Replace(StringOf, "S", "")
        StringOf = Replace(StringOf, "Q", "")
        StringOf = Replace(StringOf, "T", "")
        StringOf = Replace(StringOf, "A", "")

        StringOf = Replace(StringOf, "    ", " ")
        StringOf = Replace(StringOf, "   ", " ")
        StringOf = Replace(StringOf, "  ", " ")

        ' Each round trims at most one space from each end, so up to 101 leading and 101 trailing
        ' spaces are removed.
        For i As Long = 0 To 100
            Select Case Left(StringOf, 1)
                Case " "
                    StringOf = Right(StringOf, Len(StringOf) - 1)
            End Select

            Select Case Right(StringOf, 1)
                Case " "
                    StringOf = Left(StringOf, Len(StringOf) - 1)
            End Select
        Next

        Dim AR() As String
        ' SIZ is the count of space-separated numbers, so 10 20 30 40 gives 4.
        Dim SIZ As Integer = Split(StringOf, " ").Length
        Dim spf(SIZ - 1) As System.Drawing.PointF
        Dim HW As New Collection
        Dim FX As String = "0"
        Dim FY As String = "0"
        Dim SX As String = "0"
        Dim SY As String = "0"
        ' Index 0 holds the first pair in FX and FY. Each later even index starts a new pair in SX
        ' and SY, and odd indexes keep the previous pair.
        For i As Long = 0 To SIZ - 1
            AR = Split(StringOf, " ")
            Select Case i
                Case 0
                    FX = AR(i)
                    FY = AR(i + 1)

                    ' Numbers are cut at a dot, so 10.7 becomes 10.
                    Select Case FX.Contains(".")
                        Case True
                            Dim hi As String() = Split(FX, ".")
                            FX = hi(0)
                    End Select

                    Select Case FY.Contains(".")
                        Case True
                            Dim hi As String() = Split(FY, ".")
                            FY = hi(0)
                    End Select
                Case Else
                    Select Case i Mod 2
                        Case 0
                            SX = AR(i)
                            SY = AR(i + 1)
                    End Select

                    Select Case SX.Contains(".")
                        Case True
                            Dim hi As String() = Split(SX, ".")
                            SX = hi(0)
                    End Select

                    Select Case SY.Contains(".")
                        Case True
                            Dim hi As String() = Split(SY, ".")
                            SY = hi(0)
                    End Select

                    ' A pair is kept if either value starts with a digit, and its "#"-prefixed key
                    ' lets a repeated pair in only once. At index 1, SX and SY still hold their
                    ' starting "0", so for 10 20 30 40 the collection gets 0|0, then 30|40 at
                    ' index 2, and nothing new at index 3.
                    Dim SHAK As Boolean = False

                    Select Case CheckVal(SX)
                        Case True
                            SHAK = True
                    End Select

                    Select Case CheckVal(SY)
                        Case True
                            SHAK = True
                    End Select

                    Select Case SHAK
                        Case True
                            Dim Key As String = "#" & SX & "|" & SY

                            Select Case HW.Contains(Key)
                                Case False
                                    HW.Add(SX & "|" & SY, Key)
                            End Select
                    End Select
            End Select
        Next

        ' With no kept pairs the result is empty, which makes OpenStructure drop the path record.
        ' This happens with a single number, such as the "0" used for empty data, because the loop
        ' then only sets the first pair.
        Select Case HW.Count
            Case 0
                Return ""
        End Select
        ' The first pair is added after all the others, without a key, so it comes last and may
        ' repeat an earlier pair.
        HW.Add(FX & "|" & FY)
        Dim AddPathStr As String = ""
        Dim CounterI As Integer = -1
        For Each Forek As String In HW
            AR = Split(Forek, "|")
            Dim FV As Integer = AR(0)
            Dim SV As Integer = AR(1)
            Dim skiper As Boolean = False
            ' A pair whose first value is 0 is skipped whatever its second value, which removes
            ' the 0|0 added at index 1 along with any other pair starting with 0.
            Select Case FV
                Case 0
                    skiper = True

                    Select Case SV
                        Case 0
                            skiper = True
                    End Select
            End Select

            Select Case skiper
                Case False
                    spf(CounterI) = New System.Drawing.Point(FV, SV)
                    CounterI = CounterI + 1
                    ' Each kept point is written twice as x,y,x,y followed by "#", so 30|40
                    ' becomes 30,40,30,40#.
                    AddPathStr = AddPathStr & FV & "," & SV & "," & FV & "," & SV & "#"
            End Select
        Next




        Return AddPathStr
    End Function

    ''' <summary>
    ''' Returns True when the string, with spaces removed, starts with a digit from 0 to 9. An empty
    ''' string, or one starting with a dot or a letter, gives False.
    ''' </summary>
    Private Function CheckVal(ByVal StringOf As String)
        On Error Resume Next
        StringOf = Replace(StringOf, " ", "")
        Dim BL As Boolean = False

        Select Case Left(StringOf, 1)
            Case "0"
                BL = True
            Case "1"
                BL = True
            Case "2"
                BL = True
            Case "3"
                BL = True
            Case "4"
                BL = True
            Case "5"
                BL = True
            Case "6"
                BL = True
            Case "7"
                BL = True
            Case "8"
                BL = True
            Case "9"
                BL = True
        End Select

        Return BL

    End Function
End Class
