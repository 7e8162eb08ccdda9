' Builds GDI+ fill brushes from two pens and a set of style codes, and also resets the logo
' settings to their defaults. BlendEffect is the entry point. It first asks GradientBrush for a
' linear gradient over the path's bounds and swaps that for a GradientHatch brush when the style
' code is 50 or more. It then either replaces the brush with a path gradient (blend styles "1" to
' "5") or reshapes its colour stops (styles "6" to "19"), using three colours read from xColor.
' Each stage disposes the brush it discards, so the caller gets one new brush per call, and every
' method runs under On Error Resume Next, so a failing step is skipped and the current brush is
' kept.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Module Guardian


#Region " GRADIENT EFFECT "
    ''' <summary>
    ''' Returns a brush for filling PathOf. GradientStyle picks the linear direction (1 to 16) or a
    ''' hatch pattern (50 and up), and BlendStyle optionally overrides the colouring. For blend
    ''' styles "1" to "5" the result ignores ColorOne, ColorTwo, GradientStyle and SigmaBellOf
    ''' entirely, because the base brush is thrown away.
    ''' </summary>
    Public Function BlendEffect(ByVal PathOf As System.Drawing.Drawing2D.GraphicsPath, _
                                ByVal ColorOne As System.Drawing.Pen, _
                                ByVal ColorTwo As System.Drawing.Pen, _
                                ByVal GradientStyle As Integer, _
                                ByVal BlendStyle As String, _
                                ByVal SigmaBellOf As Single) As System.Drawing.Brush

        ' Any run-time error, such as a property the current brush type lacks, skips to the next
        ' line rather than stopping, so the method always reaches Return with whatever brush it
        ' holds at that point.
        On Error Resume Next

        ' The gradient band is made 5 units taller than the path, so its end colour falls just
        ' below the path's bottom edge. SigmaBellOf is a Single here but GradientBrush takes an
        ' Integer, so it is rounded on the way in.
        Dim Brush As Object = GradientBrush(PathOf.GetBounds.X, PathOf.GetBounds.Y, PathOf.GetBounds.Width, PathOf.GetBounds.Height + 5, ColorOne, ColorTwo, GradientStyle, SigmaBellOf)


        ' Codes of 50 and above select a hatch pattern, offset by 50: for example, 53 becomes
        ' hatch style 3. The linear brush already built is disposed first so it does not leak.
        Select Case GradientStyle
            Case Is > 49
                Brush.Dispose()
                Brush = GradientHatch(ColorOne, ColorTwo, GradientStyle - 50)
        End Select

        ' The float bounds are converted to Integer, which rounds each value, so an X of 10.6
        ' becomes 11. These whole-number values drive only the rectangle polygons used in cases
        ' "1" to "4".
        Dim xOf As Integer = PathOf.GetBounds.X
        Dim yOf As Integer = PathOf.GetBounds.Y
        Dim wOf As Integer = PathOf.GetBounds.Width
        Dim hOf As Integer = PathOf.GetBounds.Height

        ' Each colour is listed twice so that a six-stop blend can hold a flat band of every
        ' colour. Case "15" relies on this pairing.
        Dim iColor() As Drawing.Color = { _
        xColor.BlendAColor.Color, _
        xColor.BlendAColor.Color, xColor.BlendBColor.Color, _
        xColor.BlendBColor.Color, xColor.BlendCColor.Color, _
        xColor.BlendCColor.Color}

        ' BlendStyle is matched as text. Any value outside "1" to "19", including an empty string,
        ' leaves the linear or hatch brush untouched.
        Select Case BlendStyle
            Case "1"

                ' The path gradient follows the bounding rectangle, not the path's own outline, so
                ' curved paths get a rectangular falloff.
                Dim Brush1 As New System.Drawing.Drawing2D.PathGradientBrush( _
                New Point() {New Point(xOf, yOf), New Point(xOf + wOf, yOf), _
                                New Point(xOf + wOf, yOf + hOf), New Point(xOf, yOf + hOf)})

                ' Moving the centre point to the top-left corner makes the colours radiate from
                ' that corner. Cases "2", "3" and "4" differ only in using the top-right,
                ' bottom-right and bottom-left corners.
                Brush1.CenterPoint() = New Drawing.PointF(PathOf.GetBounds.X, PathOf.GetBounds.Y)
                Dim blendInfo1 As New ColorBlend

                blendInfo1.Colors = New Drawing.Color() {xColor.BlendAColor.Color, _
                xColor.BlendBColor.Color, xColor.BlendCColor.Color}
                ' For a path gradient, position 0 is the outline and 1 is the centre point. Here
                ' the A colour sits on the rectangle's edge, B halfway in and C at the chosen
                ' corner.
                blendInfo1.Positions() = New Single() {0.0F, 0.5F, 1.0F}


                Brush1.InterpolationColors = blendInfo1
                ' The earlier brush is released before the variable is pointed at the new one.
                ' Without this step, every call with styles "1" to "5" would leave an undisposed
                ' brush behind.
                Brush.Dispose()
                Brush = Brush1

            Case "2"

                Dim Brush2 As New System.Drawing.Drawing2D.PathGradientBrush( _
                New Point() {New Point(xOf, yOf), New Point(xOf + wOf, yOf), _
                                New Point(xOf + wOf, yOf + hOf), New Point(xOf, yOf + hOf)})

                Brush2.CenterPoint() = New Drawing.PointF(PathOf.GetBounds.X + PathOf.GetBounds.Width, PathOf.GetBounds.Y)
                Dim blendInfo2 As New ColorBlend

                blendInfo2.Colors = New Drawing.Color() {xColor.BlendAColor.Color, _
                xColor.BlendBColor.Color, xColor.BlendCColor.Color}
                blendInfo2.Positions() = New Single() {0.0F, 0.5F, 1.0F}


                Brush2.InterpolationColors = blendInfo2
                Brush.Dispose()
                Brush = Brush2

            Case "3"

                Dim Brush3 As New System.Drawing.Drawing2D.PathGradientBrush( _
                New Point() {New Point(xOf, yOf), New Point(xOf + wOf, yOf), _
                                New Point(xOf + wOf, yOf + hOf), New Point(xOf, yOf + hOf)})

                Brush3.CenterPoint() = New Drawing.PointF(PathOf.GetBounds.X + PathOf.GetBounds.Width, PathOf.GetBounds.Y + PathOf.GetBounds.Height)
                Dim blendInfo3 As New ColorBlend

                blendInfo3.Colors = New Drawing.Color() {xColor.BlendAColor.Color, _
                xColor.BlendBColor.Color, xColor.BlendCColor.Color}
                blendInfo3.Positions() = New Single() {0.0F, 0.5F, 1.0F}


                Brush3.InterpolationColors = blendInfo3
                Brush.Dispose()
                Brush = Brush3

            Case "4"

                Dim Brush4 As New System.Drawing.Drawing2D.PathGradientBrush( _
                New Point() {New Point(xOf, yOf), New Point(xOf + wOf, yOf), _
                                New Point(xOf + wOf, yOf + hOf), New Point(xOf, yOf + hOf)})

                Brush4.CenterPoint() = New Drawing.PointF(PathOf.GetBounds.X, PathOf.GetBounds.Y + PathOf.GetBounds.Height)
                Dim blendInfo4 As New ColorBlend

                blendInfo4.Colors = New Drawing.Color() {xColor.BlendAColor.Color, _
                xColor.BlendBColor.Color, xColor.BlendCColor.Color}
                blendInfo4.Positions() = New Single() {0.0F, 0.5F, 1.0F}


                Brush4.InterpolationColors = blendInfo4
                Brush.Dispose()
                Brush = Brush4


            Case "5"

                ' Unlike cases "1" to "4", this brush follows the actual path outline, and its
                ' centre is the middle of the bounds.
                Dim Brush5 As New System.Drawing.Drawing2D.PathGradientBrush(PathOf)
                Brush5.CenterPoint() = New Drawing.PointF(PathOf.GetBounds.X + PathOf.GetBounds.Width / 2.0F, PathOf.GetBounds.Y + PathOf.GetBounds.Height / 2.0F)

                Dim blendInfo5 As New ColorBlend

                blendInfo5.Colors = New Drawing.Color() {xColor.BlendAColor.Color, _
                xColor.BlendAColor.Color, xColor.BlendBColor.Color, xColor.BlendCColor.Color, xColor.BlendBColor.Color}


                ' Worked example: from the outline inward, A holds flat until 0.1, fades to B at
                ' 0.3 and to C at 0.7, then returns to B at the centre, giving a ring of C around
                ' a B middle.
                blendInfo5.Positions() = New Single() {0.0F, 0.1F, 0.3F, 0.7F, 1.0F}


                Brush5.InterpolationColors = blendInfo5
                Brush.Dispose()
                Brush = Brush5

            Case "6"

                ' Cases "6" to "14" keep the linear or hatch brush and only move where the middle
                ' colour B sits. It sits at 0.1 here, then rises in steps of 0.1 up to 0.9 in case
                ' "14", with A at the start and C at the end of the gradient line.
                Dim blendInfo6 As New ColorBlend()

                blendInfo6.Colors = New Drawing.Color() {xColor.BlendAColor.Color, _
                xColor.BlendBColor.Color, xColor.BlendCColor.Color}
                blendInfo6.Positions() = New Single() {0.0F, 0.1F, 1.0F}


                ' Brush is declared As Object, so InterpolationColors is resolved at run time. For
                ' a hatch brush the assignment raises an error that On Error Resume Next skips,
                ' and the hatch is returned unchanged.
                Brush.InterpolationColors = blendInfo6


            Case "7"

                Dim blendInfo7 As New ColorBlend()

                blendInfo7.Colors = New Drawing.Color() {xColor.BlendAColor.Color, _
                xColor.BlendBColor.Color, xColor.BlendCColor.Color}
                blendInfo7.Positions() = New Single() {0.0F, 0.2F, 1.0F}

                Brush.InterpolationColors = blendInfo7

            Case "8"

                Dim blendInfo8 As New ColorBlend()

                blendInfo8.Colors = New Drawing.Color() {xColor.BlendAColor.Color, _
                xColor.BlendBColor.Color, xColor.BlendCColor.Color}
                blendInfo8.Positions() = New Single() {0.0F, 0.3F, 1.0F}

                Brush.InterpolationColors = blendInfo8

            Case "9"

                Dim blendInfo9 As New ColorBlend()

                blendInfo9.Colors = New Drawing.Color() {xColor.BlendAColor.Color, _
                xColor.BlendBColor.Color, xColor.BlendCColor.Color}

                blendInfo9.Positions() = New Single() {0.0F, 0.4F, 1.0F}

                Brush.InterpolationColors = blendInfo9

            Case "10"

                Dim blendInfo10 As New ColorBlend()

                blendInfo10.Colors = New Drawing.Color() {xColor.BlendAColor.Color, _
                xColor.BlendBColor.Color, xColor.BlendCColor.Color}

                blendInfo10.Positions() = New Single() {0.0F, 0.5F, 1.0F}

                Brush.InterpolationColors = blendInfo10

            Case "11"

                Dim blendInfo11 As New ColorBlend()

                blendInfo11.Colors = New Drawing.Color() {xColor.BlendAColor.Color, _
                xColor.BlendBColor.Color, xColor.BlendCColor.Color}

                blendInfo11.Positions() = New Single() {0.0F, 0.6F, 1.0F}

                Brush.InterpolationColors = blendInfo11


            Case "12"

                Dim blendInfo12 As New ColorBlend()

                blendInfo12.Colors = New Drawing.Color() {xColor.BlendAColor.Color, _
                xColor.BlendBColor.Color, xColor.BlendCColor.Color}

                blendInfo12.Positions() = New Single() {0.0F, 0.7F, 1.0F}

                Brush.InterpolationColors = blendInfo12

            Case "13"

                Dim blendInfo13 As New ColorBlend()

                blendInfo13.Colors = New Drawing.Color() {xColor.BlendAColor.Color, _
                xColor.BlendBColor.Color, xColor.BlendCColor.Color}

                blendInfo13.Positions() = New Single() {0.0F, 0.8F, 1.0F}

                Brush.InterpolationColors = blendInfo13

            Case "14"

                Dim blendInfo14 As New ColorBlend()

                blendInfo14.Colors = New Drawing.Color() {xColor.BlendAColor.Color, _
                xColor.BlendBColor.Color, xColor.BlendCColor.Color}

                blendInfo14.Positions() = New Single() {0.0F, 0.9F, 1.0F}

                Brush.InterpolationColors = blendInfo14

            Case "15"
                Dim blendInfo15 As New ColorBlend()

                blendInfo15.Colors = iColor
                ' Worked example with the paired colours: A is flat from 0 to 0.1, blends to B by
                ' 0.3, B is flat to 0.5, it blends to C by 0.7, and C is flat to the end. Cases
                ' "16" to "18" reuse the same colours with other stop spacings.
                blendInfo15.Positions() = New Single() {0.0F, 0.1F, 0.3F, 0.5F, 0.7F, 1.0F}

                Brush.InterpolationColors = blendInfo15
            Case "16"

                Dim blendInfo16 As New ColorBlend()

                blendInfo16.Colors = iColor
                blendInfo16.Positions() = New Single() {0.0F, 0.2F, 0.4F, 0.6F, 0.8F, 1.0F}

                Brush.InterpolationColors = blendInfo16

            Case "17"
                Dim blendInfo17 As New ColorBlend()

                blendInfo17.Colors = iColor
                blendInfo17.Positions() = New Single() {0.0F, 0.3F, 0.6F, 0.7F, 0.9F, 1.0F}

                Brush.InterpolationColors = blendInfo17
            Case "18"

                Dim blendInfo18 As New ColorBlend()

                blendInfo18.Colors = iColor
                blendInfo18.Positions() = New Single() {0.0F, 0.4F, 0.5F, 0.6F, 0.7F, 1.0F}

                Brush.InterpolationColors = blendInfo18
            Case "19"

                ' Case "19" replaces the shared array with a different order, A A C B C C, so that
                ' B appears as a narrow band between two C regions.
                iColor = New Drawing.Color() {xColor.BlendAColor.Color, _
                                            xColor.BlendAColor.Color, xColor.BlendCColor.Color, _
                                            xColor.BlendBColor.Color, xColor.BlendCColor.Color, _
                                            xColor.BlendCColor.Color}

                Dim blendInfo19 As New ColorBlend()

                blendInfo19.Colors = iColor
                blendInfo19.Positions() = New Single() {0.0F, 0.2F, 0.4F, 0.6F, 0.8F, 1.0F}

                Brush.InterpolationColors = blendInfo19

        End Select

        ' The caller receives a newly created brush and is responsible for disposing it.
        Return Brush
    End Function

    ''' <summary>
    ''' Builds a linear gradient over the rectangle (xOf, yOf, wOf, hOf). MethodsOf 1 to 8 set
    ''' explicit start and end points, 9 to 16 use a gradient angle, and any other value keeps the
    ''' initial brush. A non-zero SigmaBellOf then reshapes the falloff.
    ''' </summary>
    Public Function GradientBrush(ByVal xOf As Integer, _
                                  ByVal yOf As Integer, _
                                  ByVal wOf As Integer, _
                                  ByVal hOf As Integer, _
                                  ByVal ColorOne As System.Drawing.Pen, _
                                  ByVal ColorTwo As System.Drawing.Pen, _
                                  ByVal MethodsOf As Integer, _
                                  ByVal SigmaBellOf As Integer) As Drawing2D.LinearGradientBrush

        On Error Resume Next

        ' The default brush has ColorOne at both ends, so an unmatched MethodsOf value yields a
        ' flat ColorOne fill.
        Dim Brush As New Drawing2D.LinearGradientBrush(New Point(xOf, yOf), _
                                                       New Point(xOf + wOf, yOf + hOf), _
                                                       Color.FromArgb(ColorOne.Color.A, ColorOne.Color.R, ColorOne.Color.G, ColorOne.Color.B), _
                                                       Color.FromArgb(ColorOne.Color.A, ColorOne.Color.R, ColorOne.Color.G, ColorOne.Color.B))


        ' The first brush is kept so it can be disposed if a case below replaces it.
        Dim FirstBrush As Drawing2D.LinearGradientBrush = Brush

        ' Cases 1 to 8 all run from ColorTwo at the start point to ColorOne at the end point.
        ' Cases 1 to 4 run along one of the two diagonals in either direction, 5 and 6 along the
        ' bottom edge, and 7 and 8 along the right edge.
        Select Case MethodsOf
            Case 1
                Brush = New Drawing2D.LinearGradientBrush(New Point(xOf, yOf), _
                                                          New Point(xOf + wOf, yOf + hOf), _
                                                          Color.FromArgb(ColorTwo.Color.A, ColorTwo.Color.R, ColorTwo.Color.G, ColorTwo.Color.B), _
                                                          Color.FromArgb(ColorOne.Color.A, ColorOne.Color.R, ColorOne.Color.G, ColorOne.Color.B))

            Case 2
                Brush = New Drawing2D.LinearGradientBrush(New Point(xOf + wOf, yOf), _
                                                          New Point(xOf, yOf + hOf), _
                                                          Color.FromArgb(ColorTwo.Color.A, ColorTwo.Color.R, ColorTwo.Color.G, ColorTwo.Color.B), _
                                                          Color.FromArgb(ColorOne.Color.A, ColorOne.Color.R, ColorOne.Color.G, ColorOne.Color.B))

            Case 3
                Brush = New Drawing2D.LinearGradientBrush(New Point(xOf, yOf + hOf), _
                                                          New Point(xOf + wOf, yOf), _
                                                          Color.FromArgb(ColorTwo.Color.A, ColorTwo.Color.R, ColorTwo.Color.G, ColorTwo.Color.B), _
                                                          Color.FromArgb(ColorOne.Color.A, ColorOne.Color.R, ColorOne.Color.G, ColorOne.Color.B))

            Case 4
                Brush = New Drawing2D.LinearGradientBrush(New Point(xOf + wOf, yOf + hOf), _
                                                          New Point(xOf, yOf), _
                                                          Color.FromArgb(ColorTwo.Color.A, ColorTwo.Color.R, ColorTwo.Color.G, ColorTwo.Color.B), _
                                                          Color.FromArgb(ColorOne.Color.A, ColorOne.Color.R, ColorOne.Color.G, ColorOne.Color.B))

            Case 5
                Brush = New Drawing2D.LinearGradientBrush(New Point(xOf, yOf + hOf), _
                                                          New Point(xOf + wOf, yOf + hOf), _
                                                          Color.FromArgb(ColorTwo.Color.A, ColorTwo.Color.R, ColorTwo.Color.G, ColorTwo.Color.B), _
                                                          Color.FromArgb(ColorOne.Color.A, ColorOne.Color.R, ColorOne.Color.G, ColorOne.Color.B))

            Case 6
                Brush = New Drawing2D.LinearGradientBrush(New Point(xOf + wOf, yOf + hOf), _
                                                          New Point(xOf, yOf + hOf), _
                                                          Color.FromArgb(ColorTwo.Color.A, ColorTwo.Color.R, ColorTwo.Color.G, ColorTwo.Color.B), _
                                                          Color.FromArgb(ColorOne.Color.A, ColorOne.Color.R, ColorOne.Color.G, ColorOne.Color.B))

            Case 7
                Brush = New Drawing2D.LinearGradientBrush(New Point(xOf + wOf, yOf), _
                                                          New Point(xOf + wOf, yOf + hOf), _
                                                          Color.FromArgb(ColorTwo.Color.A, ColorTwo.Color.R, ColorTwo.Color.G, ColorTwo.Color.B), _
                                                          Color.FromArgb(ColorOne.Color.A, ColorOne.Color.R, ColorOne.Color.G, ColorOne.Color.B))

            Case 8
                Brush = New Drawing2D.LinearGradientBrush(New Point(xOf + wOf, yOf + hOf), _
                                                          New Point(xOf + wOf, yOf), _
                                                          Color.FromArgb(ColorTwo.Color.A, ColorTwo.Color.R, ColorTwo.Color.G, ColorTwo.Color.B), _
                                                          Color.FromArgb(ColorOne.Color.A, ColorOne.Color.R, ColorOne.Color.G, ColorOne.Color.B))

            ' Cases 9 to 16 use the angle constructor, running from ColorOne to ColorTwo, which is
            ' the reverse of cases 1 to 8. The angles are 225, 315, 135, 45, 180, 360, 270 and 90
            ' degrees, and passing True scales each angle with the rectangle's proportions.
            Case 9
                Brush = New Drawing2D.LinearGradientBrush(New Rectangle(xOf, yOf, wOf, hOf), Color.FromArgb(ColorOne.Color.A, ColorOne.Color), ColorTwo.Color, 225.0F, True)

            Case 10
                Brush = New Drawing2D.LinearGradientBrush(New Rectangle(xOf, yOf, wOf, hOf), Color.FromArgb(ColorOne.Color.A, ColorOne.Color), ColorTwo.Color, 315.0F, True)

            Case 11
                Brush = New Drawing2D.LinearGradientBrush(New Rectangle(xOf, yOf, wOf, hOf), Color.FromArgb(ColorOne.Color.A, ColorOne.Color), ColorTwo.Color, 135.0F, True)

            Case 12
                Brush = New Drawing2D.LinearGradientBrush(New Rectangle(xOf, yOf, wOf, hOf), Color.FromArgb(ColorOne.Color.A, ColorOne.Color), ColorTwo.Color, 45.0F, True)

            Case 13
                Brush = New Drawing2D.LinearGradientBrush(New Rectangle(xOf, yOf, wOf, hOf), Color.FromArgb(ColorOne.Color.A, ColorOne.Color), ColorTwo.Color, 180.0F, True)

            Case 14
                Brush = New Drawing2D.LinearGradientBrush(New Rectangle(xOf, yOf, wOf, hOf), Color.FromArgb(ColorOne.Color.A, ColorOne.Color), ColorTwo.Color, 360.0F, True)
            Case 15
                Brush = New Drawing2D.LinearGradientBrush(New Rectangle(xOf, yOf, wOf, hOf), Color.FromArgb(ColorOne.Color.A, ColorOne.Color), ColorTwo.Color, 270.0F, True)
            Case 16
                Brush = New Drawing2D.LinearGradientBrush(New Rectangle(xOf, yOf, wOf, hOf), Color.FromArgb(ColorOne.Color.A, ColorOne.Color), ColorTwo.Color, 90.0F, True)

        End Select
        ' The comparison is by reference: the default brush is disposed only when a case built a
        ' replacement, so the brush being returned is never disposed here.
        If Not FirstBrush Is Brush Then FirstBrush.Dispose()

        Select Case MethodsOf
            Case 9 To 16
                ' Gamma correction is switched on only for the angle-based styles. Cases 1 to 8
                ' keep the brush default.
                Brush.GammaCorrection = True
        End Select

        ' A value of zero leaves the plain linear falloff in place.
        If SigmaBellOf = 0 Then
        Else
            ' SigmaBellOf is read as a percentage that moves the peak toward the start. For
            ' example, 25 gives a focus of 1.0 - 0.25 = 0.75, so the end colour peaks three
            ' quarters of the way along and fades out on both sides.
            Brush.SetSigmaBellShape(1.0 - (SigmaBellOf / 100))
        End If

        Return Brush

    End Function

    ''' <summary>
    ''' Wraps a HatchBrush. IndexOf is converted to a HatchStyle value, the first pen's colour draws
    ''' the pattern lines, and the second pen's colour fills the background.
    ''' </summary>
    Public Function GradientHatch(ByVal ColorOneOf As Pen, _
                                  ByVal ColorTwoOf As Pen, _
                                  ByVal IndexOf As Integer) As System.Drawing.Drawing2D.HatchBrush

        On Error Resume Next

        ' An index outside the HatchStyle range makes the constructor fail. The error is skipped,
        ' so the function returns Nothing.
        Dim Brush As New HatchBrush(IndexOf, ColorOneOf.Color, ColorTwoOf.Color)

        Return Brush

    End Function
#End Region

    ''' <summary>
    ''' Overwrites the shared logo fields with fixed defaults: four lines of text, image key "1", a
    ''' font name, size 12, regular style, and a near-black text pen.
    ''' </summary>
    Public Sub LogoDefaultSettings()

        On Error Resume Next

        LogoInfoA = "CalvaVex Creative Studio"
        LogoInfoB = "www.designhouse.example"
        LogoInfoC = "Design Studio"
        LogoInfoD = "Copyright © Sample Software House. All Rights Reserved."
        LogoImage = "1"
        LogoTextName = "Segoe Print"
        LogoTextSize = 12
        LogoTextStyle = FontStyle.Regular
        ' The text colour is fully opaque, with each channel at 11, and the pen is 1 unit wide. A
        ' new pen is created on every call without disposing the previous one.
        LogoTextColor = New Pen(Color.FromArgb(255, 11, 11, 11), 1)

    End Sub

End Module
