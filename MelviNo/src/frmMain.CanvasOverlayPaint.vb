' Paints the editing overlay on top of the drawing canvas in layers. First comes a drag ghost or
' polyline and vector-line editing aids for the selected object. Then come per-object markers such
' as centre dots, text-box handles, frames, grab points, location arrows and corner marks,
' followed by a zoom rectangle, a bottom status band and crop drawing. Objects are read from
' Guardian.ObjectBase as '|'-separated records, and their bounds come from Guardian.PointBase,
' where the entry for object n sits at index n + 1. Which layers appear depends on form state set
' elsewhere: MoveObject, StateOf, SelectedOf, the ruler and drag coordinates, and several menu
' check states.
Imports System.Windows.Forms.ComboBox
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.IO.File
Imports System.Drawing.Drawing2D
Imports System.Security.Permissions
Imports System.Drawing.Text
Imports MetroFramework

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Paint handler whose sender is read late-bound for Height and Width, so it must be a control
    ''' with those members. Later layers are drawn over earlier ones: selected-object preview,
    ''' per-object loop, state tools, status band, crop style. The labels RERUN, SKIPIT, OHYEAH and
    ''' ExitThis let whole layers be skipped. ExitThis lies on every path, so the status band and
    ''' crop drawing appear even when there are no objects.
    ''' </summary>
    Public Sub NavigatePaint(sender As Object, e As PaintEventArgs)
        ' A failing statement, such as a record with too few fields or a non-numeric coordinate,
        ' is skipped and execution continues with the next statement. When the failing statement
        ' is an If test, that next statement is the first line inside its block. One bad record
        ' therefore does not stop the rest of the overlay from painting.
        On Error Resume Next

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' Cleared on every paint. Only the text-object branch in the loop below sets it again, so
        ' it stays true only while the selected text object is shorter than its PointBase height.
        MeasureTextShow = False

        ' With no objects there is nothing to mark, so everything down to the status band is
        ' skipped.
        If Guardian.ObjectBase.Count = 0 Then
            GoTo ExitThis
        End If

        Dim number As Integer = 0
        Dim start As String
        Dim final As String

        ' '0' stands for an empty focus list and an empty green list. Both stay '0' when nothing
        ' is selected, which the grab-point section reads as drawing every point unfocused.
        start = "0"
        final = "0"

        Dim selectedof As Integer = Guardian.SelectedOf

        ' With no selection there is no record to preview or edit, so the jump lands after the
        ' preview section, straight before the per-object loop.
        If selectedof = -1 Then
            GoTo RERUN
        End If

        ' Fields 15 and 38 of the selected record hold strings that the grab-point section
        ' searches, by substring, for each object's field 0. Objects found in field 15 are drawn
        ' as focused, and objects found in field 38 are drawn with a green outline.
        Dim sess() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")

        start = sess(15)
        final = sess(38)

        'Ruler Prioritizer!
        Select Case MoveObject

            ' While dragging, a ghost of the selected object is drawn at the pointer instead of
            ' the editing aids.
            Case True
                '--------------------------------------------------------Object has been added - but are we still moving cotnrols?

                sess = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")

                '----------------------------------------------------------------------------Check for Locked Objects
                Select Case sess(37)

                    ' Field 37 is a string compared with a Boolean, so it is converted before
                    ' matching; a locked object gets no ghost at all.
                    Case True

                        '-------------------------------------------------------------------We cannot draw this object - it is locked in position

                    Case False

                        ' Becomes 1 when either axis of the ruler point differs from where the
                        ' drag started. If the pointer has not moved, Exit Select leaves the lock
                        ' Select with nothing drawn, so a plain click shows no ghost.
                        Dim qualify = 0

                        Select Case xStart
                            Case xRuler
                            Case Else
                                qualify = 1
                        End Select

                        Select Case yStart
                            Case yRuler
                            Case Else
                                qualify = 1
                        End Select

                        If qualify <> 1 Then
                            Exit Select
                        End If

                        'Get a correction for object height/width being offset

                        Dim reg1x As Integer = xRuler
                        Dim reg1y As Integer = yRuler

                        Dim reg2x As Integer = xPoint
                        Dim reg2y As Integer = yPoint

                        Dim move1x As Integer
                        Dim move1y As Integer

                        ' The offset is the ruler point minus xPoint and yPoint; for example,
                        ' xRuler 150 and xPoint 20 give move1x 130. Types 9000 and 9001 use it
                        ' directly as a marker position, and other types pass it to
                        ' ObjectDrawMove.
                        move1x = reg1x - reg2x
                        move1y = reg1y - reg2y

                        Select Case sess(2)

                            ' Types 9000 and 9001 get only a 6-pixel white dot with a red outline,
                            ' centred 4 pixels up and left of the offset point, in the same style
                            ' as the hidden-object grab point below.
                            Case "9000", "9001"

                                e.Graphics.FillEllipse(Brushes.White, move1x - 7, move1y - 7, 6, 6)
                                e.Graphics.DrawEllipse(Pens.Red, move1x - 7, move1y - 7, 6, 6)

                            Case Else

                                e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

                                Dim preview As String

                                ' ObjectDrawMove returns a record string for the selected object
                                ' shifted by the offset, and DrawObject paints that string as the
                                ' ghost.
                                preview = Guardian.ObjectDrawMove(Guardian.SelectedOf, move1x, move1y)

                                Call Guardian.DrawObject(e.Graphics, preview, True, True)

                        End Select

                End Select

            ' When not dragging, only a selected object of type 700 gets editing aids, and StateOf
            ' chooses which ones.
            Case Else


                Select Case sess(2)

                    Case "700"

                        ' The dark-grey pen's brush colours the distance labels, and this font
                        ' sets them; both serve the polyline and vector-line branches.
                        Dim myPen As Pen = New Pen(Color.FromArgb(51, 51, 51))
                        Dim fnt As System.Drawing.Font
                        fnt = New System.Drawing.Font("Segoe UI", 9, FontStyle.Regular, GraphicsUnit.Point)



                        Select Case StateOf

                            ' Editing an existing polyline: every vertex handle is drawn, and the
                            ' handle being edited is highlighted.
                            Case 8
                                '-----------------Polyline

                                Dim polylineAddPoint As String = sess(12)

                                ' Field 12 holds the vertices; '0' means there are none yet, so
                                ' there is nothing to draw.
                                If polylineAddPoint = "0" Then
                                    GoTo RERUN
                                End If

                                ' Winding fill keeps overlapping handle circles solid. With the
                                ' alternate mode, the area where two circles overlap would be left
                                ' unfilled.
                                Dim path As GraphicsPath = New GraphicsPath(Drawing2D.FillMode.Winding)
                                Dim mtrx As Matrix = New Matrix()

                                'Style GFX
                                Dim cache As String

                                Dim stats() As String
                                ' The first comma field of field 10 is the style code. '1010'
                                ' means every vertex also has a second handle, stored in its third
                                ' and fourth values.
                                stats = Split(sess(10), ",")
                                cache = stats(0)

                                'Setup for non-used to be -999
                                Dim ix As Integer = -999
                                ' -999 marks "not found". ix stays -999 when DrawingEditIndex
                                ' matches no vertex, and that skips the highlight below.
                                Dim iy As Integer = -999

                                'Setup for non-used to be -999
                                Dim ix_1 As Integer = -999
                                Dim iy_1 As Integer = -999

                                'Setup for end control point
                                Dim cx As Integer = -999
                                Dim cy As Integer = -999

                                ' Vertices are '#'-separated, each written as 'x,y,x2,y2'. For
                                ' example, '10,20,30,40#50,60,70,80' gives two vertices; the first
                                ' sits at (10,20) with its second handle at (30,40).
                                Dim session() As String = Split(sess(12), "#")

                                For i As Long = 0 To UBound(session)

                                    stats = Split(session(i), ",")

                                    Dim preobjX As Integer = stats(0)
                                    Dim preobjY As Integer = stats(1)

                                    Dim preobjXres As Integer = stats(2)
                                    Dim preobjYres As Integer = stats(3)

                                    ' The first vertex is the reference point from which the
                                    ' distance labels are measured.
                                    If i = 0 Then
                                        cx = preobjX
                                        cy = preobjY
                                    End If

                                    ' Both handles of the vertex chosen by DrawingEditIndex are
                                    ' kept for highlighting after the loop.
                                    Select Case i
                                        Case DrawingEditIndex
                                            ix = preobjX
                                            iy = preobjY
                                            ix_1 = preobjXres
                                            iy_1 = preobjYres
                                    End Select

                                    ' Each handle is a 6-pixel circle centred on its point,
                                    ' because the top-left corner sits 3 pixels up and left.
                                    path.AddEllipse(preobjX - 3, preobjY - 3, 6, 6)

                                    If cache = "1010" Then
                                        path.AddEllipse(preobjXres - 3, preobjYres - 3, 6, 6)
                                    End If

                                Next

                                ' All handles are filled and outlined in one pass before the
                                ' highlight, so the red highlight lands on top of them.
                                e.Graphics.FillPath(Brushes.White, path)
                                e.Graphics.DrawPath(Pens.Black, path)

                                If ix = -999 Then
                                    GoTo RERUN
                                End If

                                ' DrawingEditCode picks which handle of the edited vertex is
                                ' active: 1 is the vertex itself, and 2 is its second handle,
                                ' which exists only in style 1010.
                                Select Case DrawingEditCode
                                    Case 1
                                        '-----------------------------------Highlight Point 1
                                        e.Graphics.FillEllipse(Brushes.Red, ix - 3, iy - 3, 6, 6)
                                        e.Graphics.DrawEllipse(Pens.Black, ix - 3, iy - 3, 6, 6)


                                        If UShape1.FreehandShowDistanceToolStripMenuItem.Checked = True Then

                                            ' Distance from the first vertex is computed per axis.
                                            ' The integer difference becomes a string and its
                                            ' minus sign is removed to give the magnitude; for
                                            ' example, cx 100 and ix 140 give '-40', then '40'.
                                            ' The result is passed through CalculateSize with
                                            ' RulerIndex, RulerText is appended, and the label is
                                            ' placed 65 pixels left of and 25 pixels below the
                                            ' handle.
                                            Dim s As String = cx - ix
                                            Dim s1 As String = cy - iy
                                            s = Strings.Replace(s, "-", "")
                                            s1 = Strings.Replace(s1, "-", "")

                                            s = CalculateSize(s, 1, RulerIndex, RulerIndex)
                                            s1 = CalculateSize(s1, 1, RulerIndex, RulerIndex)

                                            e.Graphics.DrawString(s & ", " & s1 & RulerText, fnt, myPen.Brush, ix - 65, iy + 25)

                                        End If

                                    Case 2

                                        If cache = "1010" Then

                                            '-----------------------------------Highlight Point 2
                                            e.Graphics.FillEllipse(Brushes.Red, ix_1 - 3, iy_1 - 3, 6, 6)
                                            e.Graphics.DrawEllipse(Pens.Black, ix_1 - 3, iy_1 - 3, 6, 6)

                                            If UShape1.FreehandShowDistanceToolStripMenuItem.Checked = True Then

                                                ' This is the same distance label, measured from the
                                                ' first vertex to the second handle instead.
                                                Dim s2 As String = cx - ix_1
                                                Dim s3 As String = cy - iy_1
                                                s2 = Strings.Replace(s2, "-", "")
                                                s3 = Strings.Replace(s3, "-", "")

                                                s2 = CalculateSize(s2, 1, RulerIndex, RulerIndex)
                                                s3 = CalculateSize(s3, 1, RulerIndex, RulerIndex)

                                                e.Graphics.DrawString(s2 & ", " & s3 & RulerText, fnt, myPen.Brush, ix_1 - 65, iy_1 + 25)

                                            End If

                                        End If

                                End Select


                            ' Any other StateOf is for placing a new vector line, which is drawn
                            ' as a rubber band while the left button is held.
                            Case Else
                                '-----------------Vector-Line

                                Dim polylineAddPoint As String = sess(13)

                                ' Field 13 must be '0' for the rubber band to be drawn; any other
                                ' value skips it.
                                If polylineAddPoint <> "0" Then
                                    GoTo RERUN
                                End If


                                Dim mypenLine As Pen

                                ' The rubber band uses a new pen with the colour and width that
                                ' ToColor reads from field 45.
                                mypenLine = New Pen(Guardian.ToColor(sess(45)).Color, Guardian.ToColor(sess(45)).Width)


                                'Style GFX

                                Dim cache As String

                                Dim stats() As String
                                stats = Split(sess(10), ",")
                                cache = stats(0)


                                ' The band is drawn only when all of these hold: style is 1010, a
                                ' start point is set (DrawingMouseX is not -999), the left button
                                ' is down and pDRAW has focus. It runs from that start point to
                                ' the current ruler point.
                                If cache = "1010" Then

                                    Select Case DrawingMouseX
                                        Case -999
                                        Case Else

                                            Select Case MouseButtons

                                                Case System.Windows.Forms.MouseButtons.Left

                                                    Select Case pDRAW.Focused

                                                        Case True
                                                            e.Graphics.DrawLine(mypenLine, DrawingMouseX, DrawingMouseY, xRuler, yRuler)

                                                            If UShape1.FreehandShowDistanceToolStripMenuItem.Checked = True Then

                                                                ' The label shows the band's per-axis span as
                                                                ' magnitudes, placed 65 pixels left of and 25 pixels
                                                                ' below the current point.
                                                                Dim s As String = DrawingMouseX - xRuler
                                                                Dim s1 As String = DrawingMouseY - yRuler
                                                                s = Strings.Replace(s, "-", "")
                                                                s1 = Strings.Replace(s1, "-", "")

                                                                s = CalculateSize(s, 1, RulerIndex, RulerIndex)
                                                                s1 = CalculateSize(s1, 1, RulerIndex, RulerIndex)

                                                                e.Graphics.DrawString(s & ", " & s1 & RulerText, fnt, myPen.Brush, xRuler - 65, yRuler + 25)

                                                            End If

                                                        Case Else
                                                    End Select

                                            End Select

                                    End Select

                                End If

                        End Select

                End Select
RERUN:

        End Select


        ' pePen ends up as the MarkColor pen with a dashed style and draws the corner marks of the
        ' selected object.
        Dim pePen As Pen = New Pen(Color.FromArgb(0, 128, 255))

        pePen = MarkColor
        pePen.DashStyle = Drawing2D.DashStyle.Dash

        ' There is one pass per object. number is the object's index in ObjectBase, compared with
        ' SelectedOf and used for PointBase, and it must be advanced at the loop end. Every branch
        ' reaches that line because the jumps land on SKIPIT, above it.
        For Each s As String In Guardian.ObjectBase

            sess = Split(s.ToString, "|")

            ' PointBase is offset by one from ObjectBase: object number n reads entry n + 1 for
            ' its bounds, written as x|y|width|height.
            Dim sessB() As String = Split(Guardian.PointBase(number + 1), "|")

            Dim tinyX As Integer = sessB(2)
            Dim tinyY As Integer = sessB(3)

            ' Top-left of a 6-pixel centre dot is x + width / 2 - 3. For x 100 and width 40 this
            ' gives 117, so the dot spans 117 to 123 around centre 120. The '/' result is a Double
            ' rounded on assignment, so a half value goes to the even integer: width 41 gives
            ' 117.5, which becomes 118.
            Dim tinyObjX As Integer = sessB(0) + ((tinyX / 2) - 3)
            Dim tinyObjY As Integer = sessB(1) + ((tinyY / 2) - 3)

            ' Centre dots for every object appear only while CHSF is checked.
            Select Case CHSF.Checked

                Case False

                Case Else
                    e.Graphics.FillEllipse(Brushes.White, tinyObjX, tinyObjY, 6, 6)
                    e.Graphics.DrawEllipse(Pens.Black, tinyObjX, tinyObjY, 6, 6)

            End Select

            Select Case sess(2)
                ' Text objects store their position in fields 3 and 4 and their size in fields 6
                ' and 7.
                Case "1700"

                    Dim textObjX As Integer = sess(3)
                    Dim textObjY As Integer = sess(4)

                    Dim textObjXres As Integer = sess(6)
                    Dim textObjYres As Integer = sess(7)

                    Dim TextObjXF As String = GraphicsTextMeasure(sess(28), sess(25), sess(27), sess(26))
                    Dim textobx() As String = Split(TextObjXF, "|")

                    ' For the selected text object, a stored height below its PointBase height
                    ' raises MeasureTextShow, which stays set until the next paint clears it.
                    Select Case number
                        Case Guardian.SelectedOf
                            Select Case textObjYres
                                Case Is < tinyY
                                    MeasureTextShow = True
                            End Select
                    End Select

                    ' With label help on, the text box is outlined and given four corner handles.
                    ' The handle outlines are dark green, or red when the stored height is below
                    ' the PointBase height.
                    Select Case GraphicLabelHelpToolStripMenuItem.Checked
                        Case False
                        Case Else
                            e.Graphics.DrawRectangle(Pens.Black, textObjX, textObjY, textObjXres, textObjYres)
                            e.Graphics.FillEllipse(Brushes.White, textObjX - 3, textObjY - 3, 6, 6)
                            e.Graphics.FillEllipse(Brushes.White, textObjX - 3, textObjY - 3, 6, 6)
                            e.Graphics.FillEllipse(Brushes.White, textObjX + textObjXres - 3, textObjY - 3, 6, 6)
                            e.Graphics.FillEllipse(Brushes.White, textObjX + textObjXres - 3, textObjY - 3, 6, 6)
                            e.Graphics.FillEllipse(Brushes.White, textObjX - 3, textObjY + textObjYres - 3, 6, 6)
                            e.Graphics.FillEllipse(Brushes.White, textObjX - 3, textObjY + textObjYres - 3, 6, 6)
                            e.Graphics.FillEllipse(Brushes.White, textObjX + textObjXres - 3, textObjY + textObjYres - 3, 6, 6)
                            e.Graphics.FillEllipse(Brushes.White, textObjX + textObjXres - 3, textObjY + textObjYres - 3, 6, 6)

                            Dim myPenTextA As Pen = New Pen(Color.FromArgb(79, 98, 43))

                            'No Text - No Blue-rectangle
                            Select Case textObjYres
                                Case Is < tinyY
                                    myPenTextA.Color = Color.FromArgb(193, 31, 55)
                                Case Else
                            End Select

                            e.Graphics.DrawEllipse(myPenTextA, textObjX - 3, textObjY - 3, 6, 6)
                            e.Graphics.DrawEllipse(myPenTextA, textObjX - 3, textObjY - 3, 6, 6)
                            e.Graphics.DrawEllipse(myPenTextA, textObjX + textObjXres - 3, textObjY - 3, 6, 6)
                            e.Graphics.DrawEllipse(myPenTextA, textObjX + textObjXres - 3, textObjY - 3, 6, 6)
                            e.Graphics.DrawEllipse(myPenTextA, textObjX - 3, textObjY + textObjYres - 3, 6, 6)
                            e.Graphics.DrawEllipse(myPenTextA, textObjX - 3, textObjY + textObjYres - 3, 6, 6)
                            e.Graphics.DrawEllipse(myPenTextA, textObjX + textObjXres - 3, textObjY + textObjYres - 3, 6, 6)
                            e.Graphics.DrawEllipse(myPenTextA, textObjX + textObjXres - 3, textObjY + textObjYres - 3, 6, 6)
                            myPenTextA.Dispose()
                    End Select

                    ' Text objects skip the grab-point section and go straight on to the arrow and
                    ' corner marks.
                    GoTo SKIPIT

                ' Types 9000 and 9001 draw a dashed frame only when field 21 is '1'. They then
                ' fall through to the grab-point section; no other type reaches it.
                Case "9000", "9001"

                    Select Case sess(21)
                        Case "0"
                        Case "1"

                            Dim textObjX As Integer = sess(3)
                            Dim textObjY As Integer = sess(4)

                            Dim textObjXres As Integer = sess(6)
                            Dim textObjYres As Integer = sess(7)

                            ' If field 47 gives no pen, the disposed black pen stays in myPen: being
                            ' black it is not swapped for grey below, and drawing with it fails, so
                            ' no frame is drawn.
                            Dim myPen As Pen = New Pen(Color.FromArgb(0, 0, 0))
                            myPen.Dispose()

                            Dim FramePen As Pen = Guardian.ToColor(sess(47))
                            myPen = New Pen(FramePen.Color, FramePen.Width)
                            FramePen.Dispose()

                            ' A pure white frame colour is swapped for light grey so the dashed
                            ' frame still shows against white.
                            If myPen.Color.R = 255 Then
                                If myPen.Color.G = 255 Then
                                    If myPen.Color.B = 255 Then
                                        myPen.Dispose()
                                        myPen = New Pen(Color.FromArgb(255, 169, 176, 184))
                                    End If
                                End If
                            End If
                            myPen.DashStyle = Drawing2D.DashStyle.Dash

                            ' The frame starts one pixel above and left of the stored position and
                            ' ends at position plus size on each axis.
                            e.Graphics.DrawRectangle(myPen, textObjX - 1, textObjY - 1, textObjXres + 1, textObjYres + 1)
                            myPen.Dispose()

                    End Select

                ' Every type other than 1700, 9000 and 9001 skips the grab-point section.
                Case Else
                    GoTo SKIPIT
            End Select

            ' Grab points appear only while ShowTextboxGrabpoint is checked. Each is a 6-pixel
            ' circle sitting 4 pixels up and left of the object's position.
            Select Case ShowTextboxGrabpointToolStripMenuItem.Checked
                Case False
                    '--------------------------------------------Skip text drawing knowing we want to see the objects.
                Case Else


                    ' Objects whose field 0 appears in CheckString get a red grab-point outline;
                    ' all others get a black one.
                    Select Case Guardian.CheckString.Contains(sess(0))

                        Case True
                            'Items hidden from view (9000/9001/1200)


                            Dim textObjX As Integer = sess(3)
                            Dim textObjY As Integer = sess(4)

                            ' A start value of '0' means no focus list, so the point is drawn
                            ' unfocused. Otherwise, a substring match of field 0 in start fills
                            ' the point: red here, black for the objects not listed in
                            ' CheckString.
                            Select Case start

                                Case "0"

                                    e.Graphics.FillEllipse(Brushes.White, textObjX - 7, textObjY - 7, 6, 6)
                                    e.Graphics.DrawEllipse(Pens.Red, textObjX - 7, textObjY - 7, 6, 6)

                                Case Else

                                    Select Case start.Contains(sess(0))

                                        Case True
                                            'Draw them with special "Focused" color

                                            e.Graphics.FillEllipse(Brushes.Red, textObjX - 7, textObjY - 7, 6, 6)
                                            e.Graphics.DrawEllipse(Pens.Red, textObjX - 7, textObjY - 7, 6, 6)

                                        Case Else


                                            e.Graphics.FillEllipse(Brushes.White, textObjX - 7, textObjY - 7, 6, 6)
                                            e.Graphics.DrawEllipse(Pens.Red, textObjX - 7, textObjY - 7, 6, 6)

                                    End Select
                            End Select

                        Case Else
                            'Items that are NOT hidden in view.

                            Dim textObjX As Integer = sess(3)
                            Dim textObjY As Integer = sess(4)

                            'GPs
                            Select Case start

                                Case "0"

                                    e.Graphics.FillEllipse(Brushes.White, textObjX - 7, textObjY - 7, 6, 6)
                                    e.Graphics.DrawEllipse(Pens.Black, textObjX - 7, textObjY - 7, 6, 6)

                                    'Toggle this so "Hidden Display" Text-objects are in GREEN!
                                    Select Case final.Contains(sess(0))

                                        Case False

                                        Case Else

                                            ' This guard stops the '0' placeholder, which means
                                            ' nothing is listed, from matching an object whose
                                            ' field 0 is '0'.
                                            If final = "0" Then
                                            Else
                                                e.Graphics.FillEllipse(Brushes.White, textObjX - 7, textObjY - 7, 6, 6)
                                                e.Graphics.DrawEllipse(Pens.Green, textObjX - 7, textObjY - 7, 6, 6)
                                            End If

                                    End Select

                                Case Else

                                    'Item is Focused/unfocused?

                                    Select Case start.Contains(sess(0))

                                        Case True
                                            'Focused

                                            e.Graphics.FillEllipse(Brushes.Black, textObjX - 7, textObjY - 7, 6, 6)
                                            e.Graphics.DrawEllipse(Pens.Black, textObjX - 7, textObjY - 7, 6, 6)

                                        Case Else

                                            e.Graphics.FillEllipse(Brushes.White, textObjX - 7, textObjY - 7, 6, 6)
                                            e.Graphics.DrawEllipse(Pens.Black, textObjX - 7, textObjY - 7, 6, 6)

                                            Select Case final.Contains(sess(0))

                                                Case False

                                                Case Else

                                                    If final = "0" Then
                                                    Else
                                                        e.Graphics.FillEllipse(Brushes.White, textObjX - 7, textObjY - 7, 6, 6)
                                                        e.Graphics.DrawEllipse(Pens.Green, textObjX - 7, textObjY - 7, 6, 6)
                                                    End If

                                            End Select

                                    End Select


                            End Select
                    End Select
            End Select
SKIPIT:

            ' The location arrow marks the selected object's position with 10-pixel arrows along
            ' +x and +y and a 4-pixel dot at the origin.
            Select Case ShowLocationArrowToolStripMenuItem.Checked
                Case False
                    '--------------------------------------------Skip Arrow showing - knowing we DONT want to see the little Arrows all over the place.
                Case Else

                    Select Case Guardian.SelectedOf
                        Case number

                            Dim textObjX As Integer = sess(3)
                            Dim textObjY As Integer = sess(4)

                            Dim textObjXres As Integer = sess(6)
                            Dim textObjYres As Integer = sess(7)

                            ' Arrowhead caps are set on a new 1-pixel pen built from MarkColor's
                            ' colour, while the origin dot is filled with MarkColor's own brush.
                            Dim myPenObjXX As Pen = New Pen(Color.FromArgb(0, 0, 0))
                            myPenObjXX = MarkColor
                            Dim myPenX As Pen = New Pen(myPenObjXX.Color, 1)
                            myPenX.EndCap = LineCap.ArrowAnchor
                            e.Graphics.DrawLine(myPenX, textObjX, textObjY, textObjX + 10, textObjY)
                            e.Graphics.DrawLine(myPenX, textObjX, textObjY, textObjX, textObjY + 10)
                            e.Graphics.FillEllipse(myPenObjXX.Brush, textObjX - 2, textObjY - 2, 4, 4)

                    End Select

            End Select

            ' Corner marks for the selected object use the PointBase bounds. At each corner, one
            ' vertical line and one horizontal line of length ShowShapeCornersVal point outward.
            ' For zi 100, zi2 50 and length 8, the top-left pair runs from (100,42) to (100,50)
            ' and from (92,50) to (100,50).
            Select Case Guardian.ShowShapeCorners
                Case False
                    '--------------------------------------------Skip shape corners drawer knowing we DONT want to see the little Corners all over the place.
                Case Else

                    'Show Corners

                    Select Case Guardian.SelectedOf
                        Case number

                            Dim zi As Integer = sessB(0)
                            Dim zi2 As Integer = sessB(1)

                            e.Graphics.DrawLine(pePen, zi, zi2 - Guardian.ShowShapeCornersVal, zi, zi2)
                            e.Graphics.DrawLine(pePen, zi - Guardian.ShowShapeCornersVal, zi2, zi, zi2)

                            e.Graphics.DrawLine(pePen, zi + tinyX, zi2 - Guardian.ShowShapeCornersVal, zi + tinyX, zi2)
                            e.Graphics.DrawLine(pePen, zi + tinyX + Guardian.ShowShapeCornersVal, zi2, zi + tinyX, zi2)

                            e.Graphics.DrawLine(pePen, zi, zi2 + tinyY + Guardian.ShowShapeCornersVal, zi, zi2 + tinyY)
                            e.Graphics.DrawLine(pePen, zi - Guardian.ShowShapeCornersVal, zi2 + tinyY, zi, zi2 + tinyY)

                            e.Graphics.DrawLine(pePen, zi + tinyX, zi2 + tinyY + Guardian.ShowShapeCornersVal, zi + tinyX, zi2 + tinyY)
                            e.Graphics.DrawLine(pePen, zi + tinyX + Guardian.ShowShapeCornersVal, zi2 + tinyY, zi + tinyX, zi2 + tinyY)

                    End Select

            End Select

            ' number is advanced last so the SelectedOf match and the PointBase lookup in the next
            ' pass refer to the next object.
            number = number + 1
        Next
        ' With no selection, the per-state section is skipped.
        Select Case Guardian.SelectedOf
            '--------------------------------------------Skip (All) tool drawer(s) knowing we DONT want to use a tool.
            Case -1
                GoTo OHYEAH
        End Select


        Select Case StateOf


            '---------------------------------------------------TASK: DRAWLINES (Move points!)

            Case 0
            Case 1

            Case 2
            Case 3

            Case 4
            Case 5

            Case 6

            Case 7

            Case 8

            Case 9

        End Select

OHYEAH:

        ' These tool overlays depend only on StateOf, and of the listed states only state 6 draws
        ' anything.
        Select Case StateOf

            'RULERS

            Case 5, 4, 3, 2, 1, 0

            Case 6

                ' State 6 shows the zoom area as a rectangle half the size of PZOOM, centred on
                ' the ruler point. For PZOOM 200 by 120, it is 100 by 60 and starts at (xRuler -
                ' 50, yRuler - 30).
                Dim pwidth As Integer = PZOOM.Width / 4
                Dim pheight As Integer = PZOOM.Height / 4

                Dim pwidthmax As Integer = PZOOM.Width / 2
                Dim pheightmax As Integer = PZOOM.Height / 2

                Dim myPen As Pen = New Pen(Color.FromArgb(255, 255, 255), 1)
                Dim myPenB As Pen = New Pen(Color.FromArgb(0, 0, 0), 1)

                myPenB.DashStyle = Drawing2D.DashStyle.Dash

                ' Solid white is drawn first and dashed black over it, so the dash gaps show white
                ' and the outline reads on both light and dark backgrounds.
                e.Graphics.DrawRectangle(myPen, xRuler - pwidth, yRuler - pheight, pwidthmax, pheightmax)
                e.Graphics.DrawRectangle(myPenB, xRuler - pwidth, yRuler - pheight, pwidthmax, pheightmax)


            Case 7


            Case 8

        End Select
ExitThis:

        ' When ApplicationProvide is 0, a status band is drawn across the bottom of the sender.
        If Guardian.ApplicationProvide = 0 Then

            Dim myPenText As Pen = New Pen(Color.FromArgb(51, 51, 51))
            Dim fntText As System.Drawing.Font = New System.Drawing.Font("Segoe UI", 9, FontStyle.Regular, GraphicsUnit.Point)
            Dim flags As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.Right Or TextFormatFlags.VerticalCenter

            ' The band takes OU10's background colour at alpha 100 of 255, so the canvas shows
            ' through it.
            Dim myPenBack As Pen = New Pen(Color.FromArgb(100, OU10.BackColor.R, OU10.BackColor.G, OU10.BackColor.B))

            ' The band starts 5 pixels left of the sender and is 10 pixels wider than it. It
            ' reaches from 25 pixels above the bottom edge to past it, so no edge of the band
            ' falls at the sides or bottom.
            e.Graphics.FillRectangle(myPenBack.Brush, -5, sender.Height - 25, sender.Width + 10, 30)

            ' The text mLang.I10036A is right-aligned and vertically centred in a 20-pixel strip
            ' inset 10 pixels on each side. Text that is too long ends in an ellipsis, and '&' is
            ' shown literally rather than as a mnemonic.
            TextRenderer.DrawText(e.Graphics, mLang.I10036A, fntText, New Rectangle(10, sender.Height - 22, sender.Width - 20, 20), myPenText.Color, flags)

            myPenText.Dispose()
            fntText.Dispose()
            myPenBack.Dispose()

        End If

        ' Crop drawing runs last so it sits above every other layer, and it runs whether or not
        ' there are any objects.
        Select Case StateOf
            Case 5
                Guardian.CropDrawStyle(sender, e, False)
        End Select

    End Sub

End Class
