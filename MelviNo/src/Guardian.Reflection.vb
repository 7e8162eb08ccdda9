' Draws a translucent, fading reflection of a graphics path onto a caller's Graphics surface. The
' routine parses two comma-separated code strings and picks pen colours from the module-level
' xColor settings. It then clones and optionally flattens the path and builds a mirror, offset,
' rotate and shear matrix chosen by the alignment and pivot style. Finally it fills or outlines
' the transformed path, or an ellipse under it, with a vertical gradient that fades to
' transparent. With On Error Resume Next, a malformed code string skips the failing statements
' instead of throwing.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Partial Module Guardian

    Sub ReflectionEffect(ByVal GraphicsOf As Graphics, ByVal PathOf As Drawing2D.GraphicsPath, _
                         ByVal CodeOf As Integer, ByVal ReflectionCode As String, ByVal ShearCode As String, _
                         ByVal RotationOf As Integer, ByVal AlignmentOf As Integer, ByVal FlattenStyle As Integer)
        ' Any failing statement is skipped, so a ReflectionCode with only four fields leaves
        ' ReflectionLength and Reflect_TypeOFStyle at 0.
        On Error Resume Next

        Dim TokenArray() As String

        'whereabout, intranss, AlignmentOf, length , typeofstyle
        TokenArray = Split(ReflectionCode, ",")
        ' By use below: field 0 is the X offset, 1 the Y offset, 2 the alpha given to
        ' Color.FromArgb (valid 0–255), 3 the design selector, 4 a flag where 1 switches to
        ' ReflectColor pens, and 5 the rotation pivot selector.
        Dim Reflect_X As Integer = CInt(TokenArray(0))
        Dim Reflect_Y As Integer = CInt(TokenArray(1))
        Dim Reflect_IntransS As Integer = CInt(TokenArray(2))
        Dim Reflect_Design As Integer = CInt(TokenArray(3))
        Dim ReflectionLength As Integer = CInt(TokenArray(4))
        Dim Reflect_TypeOFStyle As Integer = CInt(TokenArray(5))

        TokenArray = Split(ShearCode, ",")
        ' Shear is a percentage offset by 100, so "100" gives no shear, "150" gives 0.5 and "50"
        ' gives -0.5; non-numeric text gives Val 0, hence -1.
        Dim MatrixOfSx As Single = Val(TokenArray(0)) / 100 - 1
        Dim MatrixOfSy As Single = Val(TokenArray(1)) / 100 - 1

        Dim ArgbColor As Integer

        ArgbColor = Reflect_IntransS

        ' Alpha 0 would be invisible, so it returns before any GDI object is created.
        If ArgbColor = 0 Then
            Exit Sub
        End If

        ' The pens reuse the RGB and width of the object settings but take the reflection alpha.
        Dim PenOfObjectColor As Pen = New Pen(Color.FromArgb(ArgbColor, CInt(xColor.ObjectColor.Color.R), _
                                                             CInt(xColor.ObjectColor.Color.G), _
                                                             CInt(xColor.ObjectColor.Color.B)), xColor.ObjectColor.Width)
        Dim PenOfObjectFrame As Pen = New Pen(Color.FromArgb(ArgbColor, CInt(xColor.ObjectFrame.Color.R), _
                                                             CInt(xColor.ObjectFrame.Color.G), _
                                                             CInt(xColor.ObjectFrame.Color.B)), xColor.ObjectFrame.Width)

        ' CodeOf 0 swaps to the font colours and widths; the first pens are disposed before being
        ' replaced.
        If CodeOf <> 0 Then
        Else
            PenOfObjectColor.Dispose()
            PenOfObjectFrame.Dispose()
            PenOfObjectColor = New Pen(Color.FromArgb(ArgbColor, CInt(xColor.FontColor.Color.R), _
                                                    CInt(xColor.FontColor.Color.G), _
                                                    CInt(xColor.FontColor.Color.B)), xColor.FontColor.Width)
            PenOfObjectFrame = New Pen(Color.FromArgb(ArgbColor, CInt(xColor.FontFrame.Color.R), _
                                                                CInt(xColor.FontFrame.Color.G), _
                                                                CInt(xColor.FontFrame.Color.B)), xColor.FontFrame.Width)
        End If

        ' Flag 1 overrides either choice with the ReflectColor RGB at width 1.
        If ReflectionLength = 1 Then
            PenOfObjectColor.Dispose()
            PenOfObjectFrame.Dispose()
            PenOfObjectColor = New Pen(Color.FromArgb(ArgbColor, CInt(xColor.ReflectColor.Color.R), _
                                                   CInt(xColor.ReflectColor.Color.G), _
                                                   CInt(xColor.ReflectColor.Color.B)), 1)
            PenOfObjectFrame = New Pen(Color.FromArgb(ArgbColor, CInt(xColor.ReflectColor.Color.R), _
                                                             CInt(xColor.ReflectColor.Color.G), _
                                                             CInt(xColor.ReflectColor.Color.B)), 1)
        End If


        Dim MatrixOf As New Drawing2D.Matrix
        Dim APath As Drawing2D.GraphicsPath
        ' The working copy keeps the caller's path unchanged by Flatten and Transform.
        APath = PathOf.Clone
        If FlattenStyle = 0 Then
        Else
            ' FlattenStyle is in tenths, e.g. 5 gives flatness 0.5; MatrixOf is still identity
            ' here, so no points move.
            APath.Flatten(MatrixOf, FlattenStyle / 10)
        End If


        Dim mH As Integer
        Dim rectOf As System.Drawing.Rectangle
        Dim gBrush As System.Drawing.Drawing2D.LinearGradientBrush

        ' Values other than 0–2 keep the identity matrix, leaving only the shear.
        Select Case AlignmentOf
            Case 0

                MatrixOf.Dispose()
                ' Mirror y' = -y + (Y+H), then the translate adds (Y+H)+Reflect_Y. With Y=10,
                ' H=30, Reflect_Y=0, y=40 maps to 40 and y=10 maps to 70, so the flipped copy
                ' hangs below the original's bottom edge.
                MatrixOf = New Drawing2D.Matrix(1, 0, 0, -1, 0, PathOf.GetBounds.Y + PathOf.GetBounds.Height + 0)
                MatrixOf.Translate((Reflect_X), (PathOf.GetBounds.Y + PathOf.GetBounds.Height) + Reflect_Y, Drawing2D.MatrixOrder.Append)
                ' Pivot 0 is the centre, 1 the top-left and 2 the bottom-right of the
                ' untransformed bounds; other values skip rotation. Because it is appended after
                ' the translation, the extra 180 degrees also moves the placed copy.
                Select Case Reflect_TypeOFStyle
                    Case 0
                        MatrixOf.RotateAt(RotationOf + 180, New PointF(PathOf.GetBounds.X + (PathOf.GetBounds.Width / 2), _
                                                                         (PathOf.GetBounds.Y + (PathOf.GetBounds.Height / 2))), Drawing2D.MatrixOrder.Append)
                    Case 1
                        MatrixOf.RotateAt((RotationOf + 180), New PointF((PathOf.GetBounds.X), (PathOf.GetBounds.Y)), Drawing2D.MatrixOrder.Append)
                    Case 2
                        MatrixOf.RotateAt((RotationOf + 180), New PointF((PathOf.GetBounds.X + PathOf.GetBounds.Width), (PathOf.GetBounds.Y + PathOf.GetBounds.Height)), Drawing2D.MatrixOrder.Append)
                End Select


            Case 1
                MatrixOf.Dispose()
                ' No mirror, only a shift down by H + Reflect_Y + 4; e.g. H=30 and Reflect_Y=2
                ' move it 36 pixels.
                MatrixOf = New Drawing2D.Matrix(1, 0, 0, 1, 0, PathOf.GetBounds.Height + Reflect_Y + 4)
                MatrixOf.Translate((Reflect_X), 0 _
                                   , Drawing2D.MatrixOrder.Append)

                Select Case Reflect_TypeOFStyle
                    Case 0
                        MatrixOf.RotateAt(RotationOf + 180, New PointF((PathOf.GetBounds.X + (PathOf.GetBounds.Width / 2)), _
                                                                           (PathOf.GetBounds.Y + (PathOf.GetBounds.Height / 2))), Drawing2D.MatrixOrder.Append)

                    Case 1
                        MatrixOf.RotateAt((RotationOf + 180), New PointF((PathOf.GetBounds.X), (PathOf.GetBounds.Y)), Drawing2D.MatrixOrder.Append)
                    Case 2
                        MatrixOf.RotateAt((RotationOf + 180), New PointF((PathOf.GetBounds.X + PathOf.GetBounds.Width), (PathOf.GetBounds.Y + PathOf.GetBounds.Height)), Drawing2D.MatrixOrder.Append)
                End Select


            Case 2

                MatrixOf.Dispose()
                ' Both axes are negated. x' = 2X + W + Reflect_X - x maps X to X+W+Reflect_X and
                ' X+W to X+Reflect_X, keeping the horizontal span.
                MatrixOf = New Drawing2D.Matrix(-1, 0, 0, -1, 0, PathOf.GetBounds.Y + PathOf.GetBounds.Height)
                MatrixOf.Translate((PathOf.GetBounds.X + PathOf.GetBounds.X + PathOf.GetBounds.Width + Reflect_X), (PathOf.GetBounds.Y + PathOf.GetBounds.Height) + Reflect_Y, Drawing2D.MatrixOrder.Append)

                Select Case Reflect_TypeOFStyle
                    Case 0
                        MatrixOf.RotateAt(RotationOf + 180, New PointF((PathOf.GetBounds.X + (PathOf.GetBounds.Width / 2)), _
                                                                         (PathOf.GetBounds.Y + (PathOf.GetBounds.Height / 2))), Drawing2D.MatrixOrder.Append)

                    Case 1
                        MatrixOf.RotateAt((RotationOf + 180), New PointF((PathOf.GetBounds.X), (PathOf.GetBounds.Y)), Drawing2D.MatrixOrder.Append)
                    Case 2
                        MatrixOf.RotateAt((RotationOf + 180), New PointF((PathOf.GetBounds.X + PathOf.GetBounds.Width), (PathOf.GetBounds.Y + PathOf.GetBounds.Height)), Drawing2D.MatrixOrder.Append)

                End Select

        End Select


        ' The shear is appended last, so it slants the already placed copy in output coordinates.
        MatrixOf.Shear(MatrixOfSx, MatrixOfSy, Drawing2D.MatrixOrder.Append)
        APath.Transform(MatrixOf)
        ' The fade length scales with opacity: height 40 and alpha 128 give 40*128/255 ≈ 20.08,
        ' stored as 20.
        mH = APath.GetBounds.Height * ArgbColor / 255
        ' A fixed 23-pixel gradient from the pen colour to transparent, pointing down at 90
        ' degrees; designs 2–5 and the pens use it.
        rectOf = New Rectangle(APath.GetBounds.X, APath.GetBounds.Y, APath.GetBounds.Width, 23)
        gBrush = New Drawing2D.LinearGradientBrush(rectOf, Color.FromArgb(ArgbColor, PenOfObjectColor.Color), Color.Transparent, 90, False)
        ' Kept so the first brush can still be disposed if designs 0 or 1 replace gBrush.
        Dim FirstBrush As System.Drawing.Drawing2D.LinearGradientBrush = gBrush
        ' Setting Brush makes both pens paint the gradient instead of a solid colour.
        PenOfObjectColor.Brush = gBrush
        PenOfObjectFrame.Brush = gBrush


        ' The only branch is Case Else, so this block runs for every IsImage value.
        Select Case xStyle.IsImage

            Case Else
                ' Designs 0 and 1 fill or outline the path with an mH-tall gradient. Designs 2 and
                ' 4 fill, and 3 and 5 outline, an ellipse 10 or 20 pixels high, 5 pixels wider on
                ' each side. Other values draw nothing.
                Select Case Reflect_Design
                    Case 0
                        rectOf = New System.Drawing.Rectangle(APath.GetBounds.X, APath.GetBounds.Y, APath.GetBounds.Width, mH)
                        gBrush = New Drawing2D.LinearGradientBrush(rectOf, Color.FromArgb(ArgbColor, PenOfObjectColor.Color), Color.Transparent, 90, False)

                        ' The clip runs from one path height above the copy's top to mH below it.
                        ' With Y=70, H=30, mH=20 it spans 40 to 90, cutting the 70–100 copy at 90.
                        Dim rect As New System.Drawing.Rectangle(APath.GetBounds.X - 5,
                                                                 APath.GetBounds.Y - APath.GetBounds.Height,
                                                                 APath.GetBounds.Width + 10,
                                                                 APath.GetBounds.Height + mH)
                        GraphicsOf.SetClip(rect)
                        GraphicsOf.FillPath(gBrush, APath)
                    Case 1
                        rectOf = New System.Drawing.Rectangle(APath.GetBounds.X, APath.GetBounds.Y, APath.GetBounds.Width, mH)
                        gBrush = New Drawing2D.LinearGradientBrush(rectOf, Color.FromArgb(ArgbColor, PenOfObjectColor.Color), Color.Transparent, 90, False)

                        Dim rect As New System.Drawing.Rectangle(APath.GetBounds.X - 5,
                                                                 APath.GetBounds.Y - APath.GetBounds.Height,
                                                                 APath.GetBounds.Width + 10,
                                                                 APath.GetBounds.Height + mH)
                        GraphicsOf.SetClip(rect)
                        ' Only the frame pen gets the taller gradient; the colour pen keeps the
                        ' 23-pixel one.
                        PenOfObjectFrame.Brush = gBrush
                        GraphicsOf.DrawPath(PenOfObjectFrame, APath)

                    Case 2
                        ' rectOf is still the 23-pixel rectangle, since designs 2–5 do not
                        ' reassign it.
                        GraphicsOf.FillEllipse(gBrush, rectOf.X - 5, rectOf.Y, rectOf.Width + 10, 10)
                    Case 3
                        GraphicsOf.DrawEllipse(PenOfObjectColor, rectOf.X - 5, rectOf.Y, rectOf.Width + 10, 10)
                    Case 4
                        GraphicsOf.FillEllipse(gBrush, rectOf.X - 5, rectOf.Y, rectOf.Width + 10, 20)
                    Case 5
                        GraphicsOf.DrawEllipse(PenOfObjectColor, rectOf.X - 5, rectOf.Y, rectOf.Width + 10, 20)
                End Select

                ' This clears the clip on the shared Graphics, including any clip the caller had
                ' set.
                GraphicsOf.ResetClip()
                MatrixOf.Reset()
                APath.Reset()
        End Select
        ' FirstBrush and gBrush are the same object unless design 0 or 1 made a new one, so this
        ' avoids disposing one brush twice.
        If Not FirstBrush Is gBrush Then FirstBrush.Dispose()
        gBrush.Dispose()
        MatrixOf.Dispose()
        APath.Dispose()
        PenOfObjectColor.Dispose()
        PenOfObjectFrame.Dispose()

    End Sub
End Module
