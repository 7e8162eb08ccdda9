' Renders the drawing's composite picture and its marker overlays, and holds the string helpers
' used for number and punctuation text. FullImage builds a new bitmap in fixed layers: page color
' or transparency, background picture, optional grid and edge, surround shapes, each stored
' object, then form-control objects and a logo, so later layers paint over earlier ones.
' DrawResults redraws the objects onto a supplied surface and reads the anchor point stored for
' each one in PointBase to mark it with arrows and a running number. Objects are '|'-separated
' records in ObjectBase; field 2 holds a type code, and field 20 decides whether an object is
' drawn when AsPrinter is set.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports WIA

Partial Module Guardian

    ''' <summary>
    ''' Returns a wOf by hOf bitmap that the caller owns; the Graphics is disposed before return,
    ''' the bitmap is not. CanZoom is passed on to the layer helpers, and AsPrinter filters objects
    ''' by field 20.
    ''' </summary>
    Function FullImage(wOf As Integer, hOf As Integer, WithGrid As Boolean, WithEdge As Boolean, CanZoom As Boolean, AsPrinter As Boolean) As Image
        Dim ObjectArraySplit() As String
        Dim A As Integer, B As Boolean

        ' With On Error Resume Next, a statement that throws is skipped and the remaining layers
        ' still draw, so a bad record gives a partial image rather than an exception.
        On Error Resume Next
        Dim NewBitmap As New Bitmap(wOf, hOf)
        Dim ImageDraw As Graphics

        Dim Check As Boolean = frmMain.SaveAsTransparentToolStripMenuItem.Checked
        ImageDraw = Graphics.FromImage(NewBitmap)

        ' Anti-aliasing and ClearType text hints are set only while image quality is not disabled;
        ' otherwise the Graphics defaults apply.
        If frmMain.DisableImageQualityToolStripMenuItem.Checked Then
        Else
            ImageDraw.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            ImageDraw.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        End If

        ' PageIndex picks one of six page colors; a value outside 0 to 5 clears nothing, leaving
        ' the new bitmap's initial transparent pixels.
        Select Case frmMain.PageIndex
            Case 0
                ImageDraw.Clear(BackColorPage1.Color)
            Case 1
                ImageDraw.Clear(BackColorPage2.Color)
            Case 2
                ImageDraw.Clear(BackColorPage3.Color)
            Case 3
                ImageDraw.Clear(BackColorPage4.Color)
            Case 4
                ImageDraw.Clear(BackColorPage5.Color)
            Case 5
                ImageDraw.Clear(BackColorPage6.Color)
        End Select

        ' Transparency is applied after the page color so it overrides it; the background picture
        ' and every later layer still paint on top.
        Select Case frmMain.SaveAsTransparentToolStripMenuItem.Checked
            Case True
                ImageDraw.Clear(Color.Transparent)
        End Select

        BackgroundImage(ImageDraw, BackgroundBitmap, BackgroundX, BackgroundY, BackgroundW, BackgroundH, CanZoom)

        Select Case WithGrid
            Case True
                DrawGrid(ImageDraw, wOf, hOf, frmMain.GridColor, ShowGridInsideEdge, CanZoom)
        End Select

        Select Case WithEdge
            Case True
                DrawEdge(ImageDraw, EdgeColumnX1, EdgeColumnY1, EdgeColumnW1, EdgeColumnH1, EdgeColumnX2, EdgeColumnX3, frmMain.EdgeColor, CanZoom)
        End Select

        Select Case ActivateDrawSurround
            Case True
                DrawShapesSurround(ImageDraw, AsPrinter)
        End Select

        ' In printer mode an object is drawn only when field 20 is exactly the string "0"; on
        ' screen every object is drawn.
        For Each ObjectOf As String In ObjectBase
            ObjectArraySplit = Split(ObjectOf, "|")

            Select Case AsPrinter
                Case False
                    DrawObject(ImageDraw, ObjectOf, CanZoom, True)
                Case True
                    Select Case ObjectArraySplit(20)
                        Case "0"
                            DrawObject(ImageDraw, ObjectOf, CanZoom, True)
                    End Select
            End Select
        Next

        ' Control objects get a second pass only while pDRAW holds child controls, so they are
        ' painted over the ordinary objects.
        A = frmMain.pDRAW.Controls.Count
        If A = 0 Then
        Else
            For Each ObjectOf As String In ObjectBase
                ObjectArraySplit = Split(ObjectOf, "|")

                ' Type codes 9000 and 9001 select the text-box and check-box painters. In printer
                ' mode a record whose field 20 converts to True is skipped, matching what the
                ' first loop left out; field 39 must also convert to True for the control to be
                ' painted.
                Select Case ObjectArraySplit(2)
                    Case "9000", "9001"
                        Select Case AsPrinter
                            Case False
                            Case True
                                Select Case CBool(ObjectArraySplit(20))
                                    Case True
                                        Continue For
                                End Select
                        End Select
                        B = ObjectArraySplit(39)

                        Select Case B
                            Case True
                                Select Case ObjectArraySplit(2)
                                    Case "9000"
                                        DrawControlTextBox(ImageDraw, ObjectOf)
                                    Case "9001"
                                        DrawControlCheckBox(ImageDraw, ObjectOf)
                                End Select
                        End Select
                End Select
            Next
        End If

        ' Any nonzero ImplanteCode adds the logo as the topmost layer.
        Select Case ImplanteCode
            Case 0
            Case Else
                ImplanteOfLogo(ImageDraw)
        End Select

        ImageDraw.Dispose()
        FullImage = NewBitmap
    End Function

    ''' <summary>
    ''' Strips a "p" operator prefix and pads a one-digit decimal part. Example: " p+ 12,5" loses
    ''' "p+" to give "  12,5", the double space collapses to " 12,5", and the single digit after the
    ''' comma gets a zero, giving " 12,50".
    ''' </summary>
    Function MathStrings(StringOf As String, CalculatePoint As String) As Object
        On Error Resume Next
        ' The unspaced forms are removed first, so for "p + 3" the "p +" pattern removes the
        ' operator, the later "p + " pattern never finds a match, and " 3" remains.
        StringOf = Replace(StringOf, "p%", "")
        StringOf = Replace(StringOf, "p/", "")
        StringOf = Replace(StringOf, "p*", "")
        StringOf = Replace(StringOf, "p+", "")
        StringOf = Replace(StringOf, "p-", "")
        StringOf = Replace(StringOf, "p=", "")
        StringOf = Replace(StringOf, "p %", "")
        StringOf = Replace(StringOf, "p /", "")
        StringOf = Replace(StringOf, "p *", "")
        StringOf = Replace(StringOf, "p +", "")
        StringOf = Replace(StringOf, "p -", "")
        StringOf = Replace(StringOf, "p =", "")
        StringOf = Replace(StringOf, "p % ", "")
        StringOf = Replace(StringOf, "p / ", "")
        StringOf = Replace(StringOf, "p * ", "")
        StringOf = Replace(StringOf, "p + ", "")
        StringOf = Replace(StringOf, "p - ", "")
        StringOf = Replace(StringOf, "p = ", "")

        ' Only one pass is made, so a run of four spaces becomes two, not one.
        StringOf = Replace(StringOf, "  ", " ")

        ' Both branches pad a comma decimal from one digit to two, e.g. "3,5" to "3,50", checking
        ' only the second part of the split. Any CalculatePoint other than "0" also turns a string
        ' that is exactly "0" into an empty string.
        Select Case CalculatePoint
            Case "0"
                If StringOf.Contains(",") = True Then
                    Dim StringArray() As String
                    StringArray = Split(StringOf, ",")
                    If Len(StringArray(1)) = 1 Then
                        StringOf = StringArray(0) & "," & StringArray(1) & "0"
                    End If
                End If
            Case Else
                If StringOf.Contains(",") = True Then
                    Dim StringArray() As String
                    StringArray = Split(StringOf, ",")
                    If Len(StringArray(1)) = 1 Then
                        StringOf = StringArray(0) & "," & StringArray(1) & "0"
                    End If
                End If
                If StringOf.Contains("0") = True Then
                    If Len(StringOf) = 1 Then
                        StringOf = Replace(StringOf, "0", "")
                    End If
                End If
        End Select
        MathStrings = StringOf
    End Function

    ''' <summary>
    ''' Moves a leading punctuation or operator character to the end, wrapped in spaces, each check
    ''' seeing the result of the one before. Example: ":-ab" becomes "-ab : ", then "ab :  - ", and
    ''' the final collapse gives "ab : - ". Character codes 188, 189 and 190 are moved the same way.
    ''' </summary>
    Private Function FixStrings(StringOf As String)
        On Error Resume Next

        If Left(StringOf, 1) = ":" Then
            StringOf = Right(StringOf, Len(StringOf) - 1) & " : "
        End If
        If Left(StringOf, 1) = ";" Then
            StringOf = Right(StringOf, Len(StringOf) - 1) & " ; "
        End If
        If Left(StringOf, 1) = "." Then
            StringOf = Right(StringOf, Len(StringOf) - 1) & " . "
        End If
        If Left(StringOf, 1) = "," Then
            StringOf = Right(StringOf, Len(StringOf) - 1) & " , "
        End If
        If Left(StringOf, 1) = "-" Then
            StringOf = Right(StringOf, Len(StringOf) - 1) & " - "
        End If
        If Left(StringOf, 1) = "/" Then
            StringOf = Right(StringOf, Len(StringOf) - 1) & " / "
        End If
        If Left(StringOf, 1) = "*" Then
            StringOf = Right(StringOf, Len(StringOf) - 1) & " * "
        End If
        If Left(StringOf, 1) = "+" Then
            StringOf = Right(StringOf, Len(StringOf) - 1) & " + "
        End If
        Select Case Left(StringOf, 1)
            Case Chr(188)
                StringOf = Right(StringOf, Len(StringOf) - 1) & " " & Chr(188) & " "
        End Select
        Select Case Left(StringOf, 1)
            Case Chr(189)
                StringOf = Right(StringOf, Len(StringOf) - 1) & " " & Chr(189) & " "
        End Select
        Select Case Left(StringOf, 1)
            Case Chr(190)
                StringOf = Right(StringOf, Len(StringOf) - 1) & " " & Chr(190) & " "
        End Select

        StringOf = Replace(StringOf, "  ", " ")

        FixStrings = StringOf
    End Function

    ''' <summary>
    ''' Moves characters the opposite way to FixStrings: trailing spaces are trimmed in steps of
    ''' three, two and one (up to six), then a trailing operator or punctuation character is moved
    ''' to the front. Checks run in order, so "ab;:" becomes ":ab;" and then ";:ab". A trailing ".-"
    ''' moves as the pair "-.", so "5.-" becomes "-.5".
    ''' </summary>
    Private Function FixDrawStrings(StringOf As String)
        On Error Resume Next
        If Right(StringOf, 3) = "   " Then StringOf = Left(StringOf, Len(StringOf) - 3)
        If Right(StringOf, 2) = "  " Then StringOf = Left(StringOf, Len(StringOf) - 2)
        If Right(StringOf, 1) = " " Then StringOf = Left(StringOf, Len(StringOf) - 1)
        If Right(StringOf, 2) = ".-" Then StringOf = "-." & Left(StringOf, Len(StringOf) - 2)
        If Right(StringOf, 1) = ":" Then StringOf = ":" & Left(StringOf, Len(StringOf) - 1)
        If Right(StringOf, 1) = ";" Then StringOf = ";" & Left(StringOf, Len(StringOf) - 1)
        If Right(StringOf, 1) = "." Then StringOf = "." & Left(StringOf, Len(StringOf) - 1)
        If Right(StringOf, 1) = "," Then StringOf = "," & Left(StringOf, Len(StringOf) - 1)
        If Right(StringOf, 1) = "-" Then StringOf = "-" & Left(StringOf, Len(StringOf) - 1)
        If Right(StringOf, 1) = "/" Then StringOf = "/" & Left(StringOf, Len(StringOf) - 1)
        If Right(StringOf, 1) = "*" Then StringOf = "*" & Left(StringOf, Len(StringOf) - 1)
        If Right(StringOf, 1) = "+" Then StringOf = "+" & Left(StringOf, Len(StringOf) - 1)
        Select Case Right(StringOf, 1)
            Case Chr(188)
                StringOf = Chr(188) & Left(StringOf, Len(StringOf) - 1)
        End Select
        Select Case Right(StringOf, 1)
            Case Chr(189)
                StringOf = Chr(189) & Left(StringOf, Len(StringOf) - 1)
        End Select
        Select Case Right(StringOf, 1)
            Case Chr(190)
                StringOf = Chr(190) & Left(StringOf, Len(StringOf) - 1)
        End Select

        FixDrawStrings = StringOf
    End Function

    ''' <summary>
    ''' Draws every object onto GraphicsOf and, when asked, marks each with its anchor point and its
    ''' 1-based index.
    ''' </summary>
    Public Sub DrawResults(GraphicsOf As Graphics, ShowPoint As Boolean, ShowIndex As Boolean)
        Try
            If frmMain.DisableImageQualityToolStripMenuItem.Checked Then
            Else
                GraphicsOf.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
                GraphicsOf.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
            End If

            Dim Check As Boolean
            Check = frmMain.SaveAsTransparentToolStripMenuItem.Checked

            If ActivateDrawSurround = True Then
                DrawShapesSurround(GraphicsOf, False)
            End If

            ' BC counts objects drawn; BC + 1 is both the PointBase key read and the number shown.
            Dim BC As Integer = 0

            ' PointBase and PathBase are emptied before drawing, and PointBase(BC + 1) is read
            ' right after each DrawObject call, so the n-th object must have produced entry n,
            ' whose first four '|' fields are integers with X and Y first.
            PointBase.Clear()

            PathBase.Reset()

            For Each BS As String In ObjectBase
                Dim ObjectArraySplit() As String
                ObjectArraySplit = Split(BS, "|")
                DrawObject(GraphicsOf, BS, True, True)

                ' A missing entry or a non-integer field throws, and the Catch at the end then
                ' stops the remaining objects and the logo without reporting an error.
                Dim C() As String = Split(PointBase(BC + 1), "|")
                Dim X As Integer = C(0)
                Dim Y As Integer = C(1)
                Dim P1 As Integer = C(2)
                Dim P2 As Integer = C(3)

                Select Case ShowPoint
                    Case True
                        ' The marker is an arrow 10 pixels to the right and one 10 pixels down
                        ' from (X, Y), plus a 4-pixel dot centred on it, all in MarkColor.
                        Dim PenBrush As Pen = frmMain.MarkColor
                        Dim Pen As New Pen(PenBrush.Color, 1)
                        Pen.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
                        GraphicsOf.DrawLine(Pen, X, Y, X + 10, Y)
                        GraphicsOf.DrawLine(Pen, X, Y, X, Y + 10)
                        GraphicsOf.FillEllipse(PenBrush.Brush, X - 2, Y - 2, 4, 4)
                        Pen.Dispose()
                End Select

                Select Case ShowIndex
                    Case True
                        Dim PenBrush As Pen = frmMain.MarkColor
                        Dim FontRender As New Font("Segoe UI", 8, FontStyle.Bold, GraphicsUnit.Point)
                        ' The label, e.g. "3." for the third object, sits 15 pixels left of and
                        ' above the anchor.
                        GraphicsOf.DrawString(BC + 1 & ".", FontRender, PenBrush.Brush, X - 15, Y - 15)
                        FontRender.Dispose()
                End Select

                BC += 1
            Next

            ' The logo is drawn last, as in FullImage.
            Select Case ImplanteCode
                Case 0
                Case Else
                    ImplanteOfLogo(GraphicsOf)
            End Select
        Catch ex As Exception
        End Try
    End Sub
End Module
