' Exports the drawing in two forms: an SVG file built from the object records held in
' Guardian.ObjectBase, and an HTA page that shows a shrunken picture of the whole drawing.
' SvgSaveConstruct walks each record, splits it on "|" and turns its fields into one SVG element
' chosen by the shape code. It uses SvgGetTheColor, SvgGetPenWidth and SvgXmlText to turn pen
' fields and text into SVG values, and saves pictures as separate files next to the SVG.
' CreateHTAFile shrinks the drawing image until it fits and is small, then embeds it in the page
' with a VBScript that sizes and centres the window, and may put the icon's bytes ahead of the
' page. Both methods build their whole output as one string in memory, delete any file of the same
' name, write the string as UTF-8 and report only errors from that last stage.
Imports System.IO
Imports System.Xml
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing.Printing
Imports System.Text
Imports Cratic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.Win32
Imports System.Drawing.Text
Imports System.Net.Mail
Imports MetroFramework
Imports Net = System.Net
Imports Imaging = System.Drawing.Imaging
Imports Bitmap = System.Drawing.Bitmap
Imports IO = System.IO
Imports System.Text.Encoding

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Writes the drawing to FileName as SVG 1.1, sized to pDRAW. Each record in
    ''' Guardian.ObjectBase gives at most one element, chosen by the shape code in field 2. Fields 3
    ''' and 4 give x and y, and fields 6 and 7 give width and height. FileName is expected to end in
    ''' ".svg", because its last four characters are cut off to name the description and the picture
    ''' files. The local i is just True, so each test "= i" means "= True".
    ''' </summary>
    Public Sub SvgSaveConstruct(ByVal FileName As String)
        ' Okay, we are going to save the layer into the SVG format now. So...

        Dim i As Boolean = True
        ' Any failing statement is skipped and execution continues with the next one. A record
        ' with missing fields or a missing image can therefore leave out its element, or part of
        ' it, without stopping the export. Only a failure to write the file is reported.
        On Error Resume Next

        Dim svgStr As String = ""

        ' The prolog, doctype and opening root element come first; the root is closed only after
        ' every record has been written.
        svgStr = svgStr & "<?xml version=" & ChrW(34) & "1.0" & ChrW(34) & " encoding=" & ChrW(34) & "utf-8" & ChrW(34) & "?>" & vbNewLine
        svgStr = svgStr & "<!-- Generator: CalvaVex Creative Studio  -->" & vbNewLine
        svgStr = svgStr & "<!DOCTYPE svg PUBLIC " & ChrW(34) & "-//W3C//DTD SVG 1.1//EN" & ChrW(34) & vbNewLine
        svgStr = svgStr & ChrW(34) & "http://www.w3.org/Graphics/SVG/1.1/DTD/svg11.dtd" & ChrW(34) & ">" & vbNewLine
        svgStr = svgStr & "<svg xmlns=" & ChrW(34) & "http://www.w3.org/2000/svg" & ChrW(34) & " xmlns:xlink=" & ChrW(34) & "http://www.w3.org/1999/xlink" & ChrW(34) & " version=" & ChrW(34) & "1.1" & ChrW(34) & " width=" & ChrW(34) & pDRAW.Width & "px" & ChrW(34) & " height=" & ChrW(34) & pDRAW.Height & "px" & ChrW(34) & ">" & vbNewLine
        svgStr = svgStr & "<desc>" & SvgXmlText(Strings.Left(FileName, Len(FileName) - Len(".svg"))) & "</desc>" & vbNewLine

        ' Set when a shape contains curves, which are left out; the user is told once, after the
        ' file has been written.
        Dim writeNotSupported As Boolean = False

        For Each SF As Object In Guardian.ObjectBase
            ' Dissect the string to extract the information of which we need to create the required shape

            Dim cisT As String() = Split(SF, "|")
            ' Field 10 is a comma list: item 0 is the drawing mode that rectangles and ellipses
            ' check, and item 1 is the corner radius of rounded rectangles.
            Dim theP As String() = Split(cisT(10), ",")

            Dim shapeType As String = cisT(2)
            Dim shapeMode As String = theP(0)
            ' Pen fields 45, 47, 48 and 50 each hold a width followed by alpha, red, green and
            ' blue; they give shape fill, shape stroke, text fill and text stroke.
            Dim fillColor As String = SvgGetTheColor(cisT(45))
            Dim fillWidth As String = CStr(SvgGetPenWidth(cisT(45)))
            Dim strokeColor As String = SvgGetTheColor(cisT(47))
            Dim strokeWidth As String = CStr(SvgGetPenWidth(cisT(47)))
            Dim textFillColor As String = SvgGetTheColor(cisT(48))
            Dim textFillWidth As String = CStr(SvgGetPenWidth(cisT(48)))
            Dim textStrokeColor As String = SvgGetTheColor(cisT(50))
            Dim textStrokeWidth As String = CStr(SvgGetPenWidth(cisT(50)))

            Dim wordStyle As String = ""
            ' Field 26 picks a suffix for the font name of styled text: with field 25 "Arial", 1
            ' gives "Arial-Bold" and 2 gives "Arial-Italic"; any other value leaves the name as it
            ' is.
            Select Case cisT(26)
                Case "1"
                    wordStyle = "-Bold"
                Case "2"
                    wordStyle = "-Italic"
            End Select

            Dim theText As String = cisT(28)
            ' "&", "<" and ">" must become "&amp;", "&lt;" and "&gt;" to be legal in XML text.
            theText = SvgXmlText(theText)
            ' Line breaks become spaces so the text stays on one SVG line. A CR LF pair first
            ' becomes two spaces, which the last step collapses, so "a" CR LF "b" gives "a b"; a
            ' single pass only halves a longer run of spaces.
            theText = Replace$(theText, vbLf, " ")
            theText = Replace$(theText, vbCr, " ")
            theText = Replace$(theText, vbCrLf, " ")
            theText = Replace$(theText, "  ", " ")

            Select Case shapeType

                    ' GraphicsPath
                Case "700"

                    ' Field 12 holds the path's points as "x,y" pairs joined by "#"; they become
                    ' the space-separated list SVG expects, so "10,20#30,40" gives "10,20 30,40 ".
                    Dim polyCn As String() = Split(cisT(12), "#")
                    Dim newPolyStr As String = ""
                    For i1 As Long = 0 To UBound(polyCn)
                        Dim pCheck As String = polyCn(i1)
                        theP = Split(pCheck, ",")
                        Dim p1 As String = theP(0)
                        Dim p2 As String = theP(1)

                        newPolyStr = newPolyStr & p1 & "," & p2 & " "

                    Next

                    Dim PairLine As Boolean = False

                    ' When field 1 is anything other than "0", the stroke colour and width draw
                    ' the outline; when it is "0", the fill colour and its pen width draw it. In
                    ' both cases the shape is written unfilled.
                    Select Case cisT(1)

                        Case "0"
                            'Line
                        Case Else
                            fillColor = strokeColor
                            fillWidth = strokeWidth
                            PairLine = True

                    End Select

                    ' The second item of field 14 overrides that choice: "0" writes an open
                    ' polyline and "1" a closed polygon; any other value keeps the choice made
                    ' from field 1.
                    Dim pointCheck As String = cisT(14)
                    polyCn = Split(pointCheck, ",")
                    Select Case polyCn(1)
                        Case "0"
                            PairLine = False
                        Case "1"
                            PairLine = True
                    End Select

                    If PairLine = False Then
                        svgStr = svgStr & "<polyline style=" & ChrW(34) & "fill:none; stroke:" & fillColor & "; stroke-width:" & fillWidth & ChrW(34) & " points=" & ChrW(34) & newPolyStr & ChrW(34) & "/>" & vbNewLine
                    ElseIf PairLine = i Then
                        svgStr = svgStr & "<polygon style=" & ChrW(34) & "fill:none; stroke:" & fillColor & "; stroke-width:" & fillWidth & ChrW(34) & " points=" & ChrW(34) & newPolyStr & ChrW(34) & "/>" & vbNewLine
                    End If

                Case "1100", "1110", "1120", "1130", "1140", "1150", "1160", "1170", "1180", "1181", "1182", "1183"
                    ' Line

                    Dim lx1 As Integer = cisT(3)
                    Dim lx2 As Integer = cisT(4)
                    Dim lx3 As Integer = cisT(6)
                    Dim lx4 As Integer = cisT(7)
                    If lx3 = 1 Then
                        lx3 = 0
                    End If
                    If lx4 = 1 Then
                        lx4 = 0
                    End If
                    lx3 = lx3 + lx1
                    lx4 = lx4 + lx2

                    svgStr = svgStr & "<line style=" & ChrW(34) & "fill:none; stroke:" & strokeColor & "; stroke-width:" & strokeWidth & ChrW(34) & " x1=" & ChrW(34) & CStr(lx1) & ChrW(34) & " " & "y1=" & ChrW(34) & CStr(lx2) & ChrW(34) & " " & "x2=" & ChrW(34) & CStr(lx3) & ChrW(34) & " " & "y2=" & ChrW(34) & CStr(lx4) & ChrW(34) & "/>" & vbNewLine

                Case "1300"
                    ' Rectangle

                    Select Case shapeMode

                        Case "1030"

                            ' The rectangle turns about its centre, as the studio draws it. An angle
                            ' of 180 in field 11 writes rotate(0 ...). Modes other than 1030 write
                            ' nothing.
                            svgStr = svgStr & "<rect x=" & ChrW(34) & cisT(3) & ChrW(34) & " y=" & ChrW(34) & cisT(4) & ChrW(34) & " fill=" & ChrW(34) & fillColor & ChrW(34) & " stroke=" & ChrW(34) & strokeColor & ChrW(34) & " stroke-width=" & ChrW(34) & strokeWidth & ChrW(34) & " width=" & ChrW(34) & cisT(6) & ChrW(34) & " height=" & ChrW(34) & cisT(7) & ChrW(34) & " transform=" & ChrW(34) & "translate(0 0) rotate(" & CStr(Val(cisT(11)) - 180) & " " & Trim(Str(Val(cisT(3)) + (Val(cisT(6)) / 2))) & " " & Trim(Str(Val(cisT(4)) + (Val(cisT(7)) / 2))) & ")" & ChrW(34) & "/>" & vbNewLine

                    End Select

                Case "1335"
                    ' Ellipse

                    ' <ellipse style="fill:#a1cc7f; stroke:#4b7c33; stroke-width:1" cx="800" cy="240" rx="30" ry="60"/>

                    Select Case shapeMode

                        Case "1030"

                            ' The ellipse comes from its bounding box. x=100, w=61 gives cx=130.5,
                            ' rx=30.5, with a point as SVG needs whatever the decimal separator.
                            svgStr = svgStr & "<ellipse style=" & ChrW(34) & "fill:" & fillColor & "; stroke:" & strokeColor & "; stroke-width:" & strokeWidth & ChrW(34) & " cx=" & ChrW(34) & Trim(Str(Val(cisT(3)) + (Val(cisT(6)) / 2))) & ChrW(34) & " cy=" & ChrW(34) & Trim(Str(Val(cisT(4)) + (Val(cisT(7)) / 2))) & ChrW(34) & " rx=" & ChrW(34) & Trim(Str((Val(cisT(6)) / 2))) & ChrW(34) & " ry=" & ChrW(34) & Trim(Str(Val(cisT(7)) / 2)) & ChrW(34) & "/>" & vbNewLine

                    End Select

                ' Plain text is placed by a translate-only matrix at fields 3 and 4, with the font
                ' family from field 25 in single quotes and the size from field 27.
                Case "1700"
                    ' Text

                    svgStr = svgStr & "<text transform=" & ChrW(34) & "matrix(1 0 0 1 " & cisT(3) & " " & cisT(4) & ")" & ChrW(34) & " fill=" & ChrW(34) & textFillColor & ChrW(34) & " stroke=" & ChrW(34) & textStrokeColor & ChrW(34) & " stroke-width=" & ChrW(34) & textStrokeWidth & ChrW(34) & " font-family=" & ChrW(34) & "'" & cisT(25) & "'" & ChrW(34) & " font-size=" & ChrW(34) & cisT(27) & ChrW(34) & ">" & theText & "</text>" & vbNewLine

                ' Both corner radii take item 1 of field 10, so the corners are circular arcs.
                Case "1355"
                    ' Rectangle Rounded

                    svgStr = svgStr & "<rect x=" & ChrW(34) & cisT(3) & ChrW(34) & " y=" & ChrW(34) & cisT(4) & ChrW(34) & " rx=" & ChrW(34) & theP(1) & ChrW(34) & " ry=" & ChrW(34) & theP(1) & ChrW(34) & " fill=" & ChrW(34) & fillColor & ChrW(34) & " stroke=" & ChrW(34) & strokeColor & ChrW(34) & " stroke-width=" & ChrW(34) & strokeWidth & ChrW(34) & " width=" & ChrW(34) & cisT(6) & ChrW(34) & " height=" & ChrW(34) & cisT(7) & ChrW(34) & "/>" & vbNewLine

                Case "8000"
                    ' Image

                    ' Each picture is written beside the SVG under its object's identity, e.g.
                    ' "logo_35B967120BF67C.png", so no picture replaces another or a "logo.png".
                    Dim newImageName As String = Strings.Left(FileName, Len(FileName) - Len(".svg")) & "_" & Replace(cisT(0), "#", "") & ".png"

                    ' An older picture with the same name is removed before the new one is saved.
                    Dim fe As Boolean = (File.Exists(newImageName))

                    If fe = i Then
                        File.Delete(newImageName)
                    End If

                    Dim imgBuff As String = cisT(0)
                    ' The picture is looked up in Guardian.ImageBase by the record's identity,
                    ' copied into a Bitmap and given the save resolution before it is written.
                    Dim img As Image = Guardian.ImageBase(imgBuff)
                    Dim theBmp As New System.Drawing.Bitmap(img)
                    theBmp.SetResolution(Guardian.DPISaveImageW, Guardian.DPISaveImageH)
                    theBmp.Save(newImageName)

                    ' The element refers to the picture by file name only, so the SVG and its
                    ' pictures must stay in one folder. The name is escaped and its quotes are
                    ' replaced because it sits inside an attribute.
                    svgStr = svgStr & "<image x=" & ChrW(34) & cisT(3) & ChrW(34) & " y=" & ChrW(34) & cisT(4) & ChrW(34) & " width=" & ChrW(34) & cisT(6) & ChrW(34) & " height=" & ChrW(34) & cisT(7) & ChrW(34) & vbNewLine
                    svgStr = svgStr & "xlink:href=" & ChrW(34) & Replace$(SvgXmlText(Path.GetFileName(newImageName)), ChrW(34), "&quot;") & ChrW(34) & ">" & vbNewLine
                    svgStr = svgStr & "<title>" & SvgXmlText(Path.GetFileName(newImageName)) & "</title>" & vbNewLine
                    svgStr = svgStr & "</image>" & vbNewLine

                Case "9000"
                    ' Styled text

                    svgStr = svgStr & "<text transform=" & ChrW(34) & "matrix(1 0 0 1 " & cisT(3) & " " & cisT(4) & ")" & ChrW(34) & " fill=" & ChrW(34) & textFillColor & ChrW(34) & " stroke=" & ChrW(34) & textStrokeColor & ChrW(34) & " stroke-width=" & ChrW(34) & textStrokeWidth & ChrW(34) & " font-family=" & ChrW(34) & "'" & cisT(25) & wordStyle & "'" & ChrW(34) & " font-size=" & ChrW(34) & cisT(27) & ChrW(34) & ">" & theText & "</text>" & vbNewLine

                ' Any other shape code is rebuilt as a GraphicsPath by CalvaVex.Fusion from the
                ' code, the box and field 10, then written as a path.
                Case Else
                    ' Drawings

                    Dim hTml2 As String = ""
                    Dim grx2 As New Global.CalvaVex.Fusion
                    Dim gphShape2 As New GraphicsPath(System.Drawing.Drawing2D.FillMode.Alternate)
                    grx2.ShapesUniverse(cisT(2), gphShape2, cisT(3), cisT(4), cisT(6), cisT(7), cisT(10))

                    Dim MyPoint() As PointF = gphShape2.PathData.Points()
                    ' Each coordinate is turned into text and cut at its first comma before it
                    ' becomes an Integer, so "12,7" gives 12.
                    For Each point As PointF In MyPoint
                        Dim pX As String = point.X
                        Dim pY As String = point.Y

                        theP = Split(pX, ",")
                        Dim p1 As Integer = theP(0)
                        theP = Split(pY, ",")
                        Dim p2 As Integer = theP(0)

                        hTml2 = hTml2 & CStr(p1) & " " & CStr(p2) & " "
                    Next

                    hTml2 = Replace$(hTml2, "  ", " ")
                    ' A shape with no points writes nothing.
                    If hTml2 = "" Then

                    Else
                        Dim pi As New GraphicsPathIterator(gphShape2)
                        ' Only a path without curves is written, as "M", every point, then "Z" to
                        ' close it. After M, SVG treats the further pairs as straight segments, so
                        ' "M0 0 10 0 10 10 Z" is a triangle. A curved path is left out and sets
                        ' the notice flag.
                        Select Case pi.HasCurve()
                            Case False
                                svgStr = svgStr & "<path style=" & ChrW(34) & "fill:" & fillColor & "; stroke:" & strokeColor & "; stroke-width:" & strokeWidth & ChrW(34) & " d=" & ChrW(34) & "M" & hTml2 & "Z" & ChrW(34) & "/>" & vbNewLine
                            Case i
                                writeNotSupported = True
                        End Select
                    End If

            End Select
        Next

        svgStr = svgStr & "</svg>" & vbNewLine

        ' Doubled backslashes are collapsed after the first character, so a network path keeps its
        ' leading "\\".
        FileName = Strings.Left(FileName, 1) & Replace$(Mid(FileName, 2), "\\", "\")

        ' Errors skipped while building the elements are cleared here, so the check after writing
        ' sees only errors from deleting or writing the file.
        Err.Clear()
        Dim f1 As Boolean = (File.Exists(FileName))

        ' The old file is deleted because OpenOrCreate does not truncate; without this step, a
        ' shorter new SVG would keep the tail of the previous one.
        If f1 = i Then
            File.Delete(FileName)
        End If

        Using fStream As New FileStream(FileName, FileMode.OpenOrCreate, FileAccess.Write, FileShare.Write, 4096, FileOptions.None)
            Using sWriter As New StreamWriter(fStream, UTF8)
                fStream.Seek(0, SeekOrigin.Begin)
                sWriter.Write(svgStr)
                sWriter.Close()
            End Using
            fStream.Close()
        End Using

        ' A file that could not be written, for example a read-only one, is reported and ends the
        ' export.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Critical, Guardian.ApplicationTitle)
            Exit Sub
        End If

        ' Reached only after a successful write; shows the message mLang.I10062A when curved
        ' shapes were left out.
        If writeNotSupported = i Then
            MsgBox(mLang.I10062A, vbInformation, Guardian.ApplicationTitle)
        End If
    End Sub
    ''' <summary>
    ''' Turns a pen field such as "2,255,0,128,0" into an HTML colour by way of a Pen. Items 1 to 4
    ''' are alpha, red, green and blue, in the order Color.FromArgb takes them; item 0, the width,
    ''' is ignored here.
    ''' </summary>
    Private Function SvgGetTheColor(ByVal StringOf As String) As String
        On Error Resume Next

        Dim PenParts() As String = Split(StringOf, ",")

        Dim PenOff = New Pen(Color.FromArgb(PenParts(1), PenParts(2), PenParts(3), PenParts(4)))

        Return Guardian.ColorToHtml(PenOff)

    End Function
    ''' <summary>
    ''' Returns item 0 of a pen field as an Integer, so "2,255,0,128,0" gives 2.
    ''' </summary>
    Private Function SvgGetPenWidth(ByVal StringOf As String) As Integer
        On Error Resume Next

        Dim PenParts() As String = Split(StringOf, ",")

        Return PenParts(0)

    End Function
    ''' <summary>
    ''' Escapes text for XML, so "R&D <1>" gives "R&amp;D &lt;1&gt;". Quotes stay, so an
    ''' attribute value needs its quotes replaced as well.
    ''' </summary>
    Private Function SvgXmlText(ByVal StringOf As String) As String
        StringOf = Replace$(StringOf, "&", "&amp;")
        StringOf = Replace$(StringOf, "<", "&lt;")
        Return Replace$(StringOf, ">", "&gt;")
    End Function
    ''' <summary>
    ''' Writes FileName as an HTA page that shows the drawing image, shrunk to fit, with a Close
    ''' button; the wait cursor shows while it works. Like the SVG export, it skips failing
    ''' statements and reports only errors from the final write.
    ''' </summary>
    Private Sub CreateHTAFile(ByVal FileName As String)

        Dim i As Boolean = True
        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor

        Dim AFileName As String = Path.GetFileName(FileName)
        ' The last four characters, an extension such as ".hta", are cut off; the rest names the
        ' window title and the image's alt text.
        AFileName = Strings.Left(AFileName, Len(AFileName) - 4)

        Dim _Title As String = "<TITLE>" & Guardian.ApplicationTitle & " (" & AFileName & ") Image Viewer...</TITLE>"

        ' The ID and name come from the application title and the version from
        ' Guardian.ApplicationVersion; the window settings follow as separate lines.
        Dim _Application As String = "<HTA:APPLICATION ID=" & ChrW(34) & Guardian.ApplicationTitle & ChrW(34)
        Dim _Application_Name As String = "APPLICATIONNAME=" & ChrW(34) & Guardian.ApplicationTitle & ChrW(34)
        Dim _Application_Version As String = "VERSION=" & ChrW(34) & Guardian.ApplicationVersion & ChrW(34)
        Dim _Propertys As String = "BORDER=" & ChrW(34) & "no" & ChrW(34) & vbNewLine &
            "BORDERSTYLE=" & ChrW(34) & "normal" & ChrW(34) & vbNewLine &
            "CAPTION=" & ChrW(34) & "yes" & ChrW(34) & vbNewLine &
            "CONTEXTMENU=" & ChrW(34) & "yes" & ChrW(34) & vbNewLine &
            "INNERBORDER=" & ChrW(34) & "no" & ChrW(34) & vbNewLine &
            "MAXIMIZEBUTTON=" & ChrW(34) & "no" & ChrW(34) & vbNewLine &
            "MINIMIZEBUTTON=" & ChrW(34) & "yes" & ChrW(34) & vbNewLine &
            "NAVIGABLE=" & ChrW(34) & "yes" & ChrW(34) & vbNewLine &
            "SCROLL=" & ChrW(34) & "no" & ChrW(34) & vbNewLine &
            "SCROLLFLAT=" & ChrW(34) & "no" & ChrW(34) & vbNewLine &
            "SELECTION=" & ChrW(34) & "no" & ChrW(34) & vbNewLine &
            "SHOWINTASKBAR=" & ChrW(34) & "yes" & ChrW(34) & vbNewLine &
            "SINGLEINSTANCE=" & ChrW(34) & "yes" & ChrW(34) & vbNewLine &
            "SYSMENU=" & ChrW(34) & "yes" & ChrW(34) & vbNewLine &
            "WINDOWSTATE=" & ChrW(34) & "normal" & ChrW(34)

        ' Points the HTA at its own embedded icon
        Dim _Icon As String = "<hta:application icon=" & ChrW(34) & "#" & ChrW(34) & ">"

        Dim AltText As String = AFileName

        Dim StringBuild As String = ""

        Dim CloseButton As String = "<H1><CENTER></CENTER>" & vbNewLine &
            "<hr style=" & ChrW(34) & "height: 1px" & ChrW(34) & " class=" & ChrW(34) & "style9" & ChrW(34) & ">" & vbNewLine &
            "<H1><CENTER></CENTER><CENTER><TR><TD align=right><INPUT Type=" & ChrW(34) & "Button" & ChrW(34) & " ID=" & ChrW(34) & "ExitProgram" & ChrW(34) & " Value=" & ChrW(34) & "  Close  " & ChrW(34) & "></align></TD></TR></CENTER>"

        Dim AutoBG As New Bitmap(ImageSupply(Guardian.SaveAsTransparent, False))

        Dim AutoBGR As New Bitmap(AutoBG)
        ' While the picture is wider than 640, it is shrunk by a factor of 1.1 in both directions,
        ' keeping its shape; the loop bound only caps the number of checks. A width of 1000 goes
        ' 909, 826, 751, 683, 621 and stops.
        For M As Long = 0 To AutoBGR.Width
            Select Case AutoBGR.Width
                Case Is > 640
                    AutoBGR = New Bitmap(AutoBGR, AutoBGR.Width / 1.1, AutoBGR.Height / 1.1)
            End Select
        Next

        ' The same shrinking then applies while the height is above 480.
        For M As Long = 0 To AutoBGR.Height
            Select Case AutoBGR.Height
                Case Is > 480
                    AutoBGR = New Bitmap(AutoBGR, AutoBGR.Width / 1.1, AutoBGR.Height / 1.1)
            End Select
        Next

        ' The picture is then shrunk until the length of its encoded JPEG from GetMemoryStream is
        ' at most 30000, with a fresh encoding after each step to measure it.
        Dim FirstSize As Long = Len(GetMemoryStream(AutoBGR, ImageFormat.Jpeg))
        Dim SizeFactor As Long = FirstSize

        For M As Long = 0 To FirstSize

            Select Case SizeFactor
                Case Is > 30000
                    AutoBGR = New Bitmap(AutoBGR, AutoBGR.Width / 1.1, AutoBGR.Height / 1.1)
                    SizeFactor = Len(GetMemoryStream(AutoBGR, ImageFormat.Jpeg))
            End Select
        Next

        ' The picture is drawn over white on a new bitmap of the same size, so any transparent
        ' area shows as white in the JPEG, which has no alpha.
        AutoBG = New Bitmap(AutoBGR.Width, AutoBGR.Height)
        Dim G5 As Graphics = System.Drawing.Graphics.FromImage(AutoBG)
        G5.Clear(Color.White)
        G5.DrawImage(AutoBGR, 0, 0)


        ' The image is embedded in the page as a data URI, so the HTA needs no separate image
        ' file; width and height are the final pixel size.
        Dim ImageHtml As String = "<H1><CENTER></CENTER>" & vbNewLine & "<H1><CENTER></CENTER>" & vbNewLine &
            "<CENTER><img alt=" & ChrW(34) & AltText & ChrW(34) & " src=" & ChrW(34) & "data:image/png;base64," & GetMemoryStream(AutoBG, ImageFormat.Jpeg) & ChrW(34) & " width=" & ChrW(34) & AutoBG.Width & ChrW(34) & " height=" & ChrW(34) & AutoBG.Height & ChrW(34) & "></CENTER>"

        ' <img alt="[IMAGE]" src="data:image/png;base64,[BASE64]" />

        Dim MM As Integer = 150

        ' On load, the window is sized to the image plus 150 pixels each way and centred: a
        ' 600x400 image gives a 750x550 window at ((screen width - 750)/2, (screen height -
        ' 550)/2). The Close button's ExitProgram ID ties it to the onclick handler.
        Dim HTAResize As String = "<script language=" & ChrW(34) & "VBScript" & ChrW(34) & ">" & vbNewLine &
            "Sub Window_onLoad" & vbNewLine &
            "self.resizeTo " & AutoBG.Width + MM & ", " & AutoBG.Height + MM & vbNewLine &
            "self.MoveTo (screen.Width - " & (AutoBG.Width + MM) & ")/2, (screen.Height - " & (AutoBG.Height + MM) & ")/2" & vbNewLine &
            "End Sub" & vbNewLine &
            "Sub ExitProgram_onclick()" & vbNewLine &
            "window.close()" & vbNewLine &
            "End Sub" & vbNewLine &
        "</SCRIPT>" & vbNewLine

        ' fText holds the head with the HTA settings and script, and fText2 holds the body with
        ' the image, button and closing tags; the two are written with a line break between them.
        Dim fText As String = "<HTML>" & vbNewLine &
            "<HEAD>" & vbNewLine & _Title & vbNewLine & _Application & vbNewLine & _Application_Name & vbNewLine & _Application_Version & vbNewLine & _Propertys & vbNewLine & _Icon & vbNewLine &
            vbNewLine & HTAResize

        Dim fText2 As String = "</HEAD>" & vbNewLine &
            "<BODY SCROLL=" & ChrW(34) & "no" & ChrW(34) & ">" & vbNewLine & ImageHtml & vbNewLine & vbNewLine &
            StringBuild & vbNewLine & vbNewLine &
            CloseButton & vbNewLine & vbNewLine &
            "</BODY>" & vbNewLine &
            "</HTML>" & vbNewLine & ""

        ' As in the SVG export, the old file is deleted because OpenOrCreate would not cut off a
        ' longer previous file.
        Dim f1 As Boolean = (File.Exists(FileName))

        If f1 = i Then
            File.Delete(FileName)
        End If

        ' The icon is read from the Icons folder under the start-up path; when it is missing, the
        ' page is written on its own.
        Dim PathOfIcon As String = Application.StartupPath & "\Icons\32x32.ico"
        Dim fff As New FileInfo(PathOfIcon)
        Dim FileSizeOfIcon As Long = fff.Length
        Dim iconExists As Boolean = File.Exists(PathOfIcon)

        ' Earlier skipped errors are cleared, so the report below covers only the icon read and
        ' the page write.
        Err.Clear()
        If Not iconExists Then

            Using fStream As New FileStream(FileName, FileMode.OpenOrCreate, FileAccess.Write, FileShare.Write, 4096, FileOptions.None)
                Using sWriter As New StreamWriter(fStream, UTF8)
                    sWriter.Write(vbNewLine & vbNewLine & fText & vbNewLine & fText2)
                    sWriter.Close()
                End Using
                fStream.Close()
            End Using

        ElseIf iconExists = i Then

            Using Stream As FileStream = New FileStream(PathOfIcon, FileMode.Open,
                          FileAccess.Read, FileShare.Read, 4096, FileOptions.None)
                Using Reader As New BinaryReader(Stream, UTF8)
                    Dim buffer() As Byte = Reader.ReadBytes(FileSizeOfIcon)

                    Using fStream As New FileStream(FileName, FileMode.OpenOrCreate, FileAccess.Write, FileShare.Write, 4096, FileOptions.None)
                        Using sWriter As New StreamWriter(fStream, UTF8)
                            ' The icon's raw bytes go unencoded to the underlying stream at the
                            ' start of the file, and the page text follows through the UTF-8
                            ' writer.
                            sWriter.BaseStream.Write(buffer, 0, buffer.Length)
                            sWriter.Write(vbNewLine & vbNewLine & fText & vbNewLine & fText2)
                            sWriter.Close()
                        End Using
                        fStream.Close()
                    End Using
                    Reader.Close()
                End Using
                Stream.Close()
            End Using

        End If

        Cursor.Current = Cursors.Default

        ' A file that could not be written, for example a read-only one, is reported.
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Critical, Guardian.ApplicationTitle)
        End If

    End Sub

End Class
