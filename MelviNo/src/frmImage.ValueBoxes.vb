' Keeps the image form's size, percentage, colour and transform text boxes in step with their
' scroll controls, and rebuilds the displayed image from those controls. The width and height
' boxes clamp their value and move their scroll control. When CHRZ is ticked, each rewrites the
' other in proportion, and the shared UpdateWorking flag keeps the two handlers from bouncing off
' each other. The colour and transform boxes clamp to a signed range, store it on a scroll control
' shifted to start at zero, and call UpdateValue. UpdateImage loads the selected object's image
' stream into IMGP, and the TmUpdate tick reads the scroll controls back into signed values to
' rerun the whole effect chain on TempImage.
Imports Cratic.Technology
Imports System.Drawing.Imaging
Imports System.Math

Partial Public Class frmImage
    Inherits MetroFramework.Forms.MetroForm

    'Color Funciton
    'Transform Function

    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

    Private Sub TXCS_TextChanged(sender As Object, e As EventArgs) Handles TXCS.TextChanged
        ' Any failing statement, for example reading IMGP.Image while it is Nothing, is skipped
        ' and the handler carries on, so errors never reach the user here.
        On Error Resume Next

        ' UpdateWorking is True only while TXBS_TextChanged is writing this box; returning then
        ' stops this handler from recomputing TXBS and starting an endless exchange.
        Select Case UpdateWorking
            Case True
            Case False
                Select Case sender.Text
                    Case ""
                        Exit Sub
                    Case Else

                        Select Case frmMain.CheckValue(sender.Text)
                            Case True

                                Select Case Val(sender.Text)
                                    Case Is < 24
                                    ' Only the upper bound rewrites the text. Assigning "3000"
                                    ' raises TextChanged again, so a nested pass runs with the
                                    ' clamped value before this pass continues with the same text.
                                    Case Is > 3000
                                        sender.Text = "3000"
                                End Select
                                UXCS.ScrollSet = sender.Text

                                Dim Width As Integer = IMGP.Image.Width
                                Dim WidthCS As Integer = Val(TXCS.Text)
                                Dim Height As Integer = IMGP.Image.Height
                                Dim HeightCS As Integer = Val(TXBS.Text)

                                Select Case CHRZ.Checked
                                    Case True

                                        ' PercBarX is an Integer, so the percentage is rounded
                                        ' before use. With a percentage of 50 and an image height
                                        ' of 800, ReduceY = CInt(800 / 100 * 50) = 400.
                                        Dim PercBarX As Integer = Guardian.PercentOf(WidthCS, Width)
                                        Dim ReduceY As Integer = CInt((Height / 100) * PercBarX)

                                        ' The flag must be set before writing TXBS, because that
                                        ' write raises TXBS_TextChanged synchronously and it must
                                        ' skip its own proportional update.
                                        UpdateWorking = True

                                        UXBS.ScrollSet = ReduceY
                                        TXBS.Text = ReduceY

                                        ' Resetting the flag here re-enables both handlers for the
                                        ' next user edit; the error handler never skips this line,
                                        ' since the writes above do not raise.
                                        UpdateWorking = False
                                    Case False
                                End Select
                        End Select
                End Select
        End Select
    End Sub

    Private Sub TXBS_TextChanged(sender As Object, e As EventArgs) Handles TXBS.TextChanged
        On Error Resume Next

        Select Case UpdateWorking
            Case True
            Case False
                Select Case sender.Text
                    Case ""
                        Exit Sub
                    Case Else

                        ' Mirror of TXCS_TextChanged: the height box drives the width when CHRZ is
                        ' ticked, under the same upper clamp and the same UpdateWorking guard.
                        Select Case frmMain.CheckValue(sender.Text)
                            Case True

                                Select Case Val(sender.Text)
                                    Case Is < 24
                                    Case Is > 3000
                                        sender.Text = "3000"
                                End Select

                                UXBS.ScrollSet = sender.Text

                                Dim Width As Integer = IMGP.Image.Width
                                Dim WidthCS As Integer = Val(TXCS.Text)
                                Dim Height As Integer = IMGP.Image.Height
                                Dim HeightCS As Integer = Val(TXBS.Text)

                                Select Case CHRZ.Checked
                                    Case True

                                        Dim PercBarY As Integer = Guardian.PercentOf(HeightCS, Height)
                                        ' With a percentage of 25 and an image width of 1200,
                                        ' ReduceX = CInt(1200 / 100 * 25) = 300.
                                        Dim ReduceX As Integer = CInt((Width / 100) * PercBarY)

                                        UpdateWorking = True

                                        UXCS.ScrollSet = ReduceX
                                        TXCS.Text = ReduceX

                                        UpdateWorking = False
                                    Case False
                                End Select
                        End Select
                End Select
        End Select
    End Sub

    Private Sub TXPR_TextChanged(sender As Object, e As EventArgs) Handles TXPR.TextChanged
        On Error Resume Next

        Select Case sender.Text
            Case ""
                Exit Sub
            Case Else

                Select Case frmMain.CheckValue(sender.Text)
                    Case True

                        ' The percentage runs from -100 to 200 and is stored on the scroll control
                        ' shifted by 100, so the scroll range is 0 to 300.
                        Select Case Val(sender.Text)
                            Case Is < -100
                                sender.Text = "-100"

                            Case Is > 200
                                sender.Text = "200"
                        End Select
                        UXBP.ScrollSet = Val(sender.Text) + 100

                        Dim Width As Integer = IMGP.Image.Width
                        Dim Height As Integer = IMGP.Image.Height
                        ' The value is a change relative to 100%, so adding 100 gives the scale
                        ' factor. Entering 50 on a 640x480 image gives 150, so the fields receive
                        ' 960 and 720.
                        Dim MaxX As Integer = Val(TXPR.Text) + 100
                        Dim MaxY As Integer = Val(TXPR.Text) + 100
                        Width = CInt(Width / 100 * MaxX)
                        Height = CInt(Height / 100 * MaxY)

                        ' UpdateWorking is not set here, so these writes run the full size
                        ' handlers. They apply the 3000 clamp and, with CHRZ ticked, resync the
                        ' other box.
                        TXCS.Text = Width
                        TXBS.Text = Height
                End Select
        End Select
    End Sub

    Private Sub LACR_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles LACR.KeyPress
        On Error Resume Next
        ' NumbersOnly decides first which characters are blocked. Enter and Escape are then always
        ' marked handled, so neither reaches the text box as a character.
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                e.Handled = True
            Case ChrW(Keys.Escape)
                e.Handled = True
        End Select
    End Sub
    Private Sub LACB_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles LACB.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                e.Handled = True
            Case ChrW(Keys.Escape)
                e.Handled = True
        End Select
    End Sub
    Private Sub LACG_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles LACG.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                e.Handled = True
            Case ChrW(Keys.Escape)
                e.Handled = True
        End Select
    End Sub

    Private Sub TXCS_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TXCS.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)

                ' In the size and percentage boxes, Enter applies the resize through RESIZEOF,
                ' while the other boxes only swallow the key.
                RESIZEOF()

                e.Handled = True
            Case ChrW(Keys.Escape)
                e.Handled = True
        End Select
    End Sub
    Private Sub TXBS_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TXBS.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)

                RESIZEOF()

                e.Handled = True
            Case ChrW(Keys.Escape)
                e.Handled = True
        End Select
    End Sub
    Private Sub TXPR_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TXPR.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)

                RESIZEOF()

                e.Handled = True
            Case ChrW(Keys.Escape)
                e.Handled = True
        End Select
    End Sub

    Private Sub LAHU_TextChanged(sender As Object, e As EventArgs) Handles LAHU.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case ""
                Exit Sub

            Case Else
                Select Case frmMain.CheckValue(sender.Text)
                    Case True
                        ' Hue is kept between -180 and 180, and the scroll control holds it
                        ' shifted by 180, giving 0 to 360.
                        Select Case Val(sender.Text)
                            Case Is < -180
                                sender.Text = "-180"

                            Case Is > 180
                                sender.Text = "180"
                        End Select

                        ' With Option Strict off, String + number converts the text to Double and
                        ' adds numerically. An entry of "-30" therefore gives a scroll value of
                        ' 150.
                        UAHU.ScrollSet = sender.Text + 180
                        UpdateValue()
                End Select
        End Select
    End Sub
    Private Sub LASA_TextChanged(sender As Object, e As EventArgs) Handles LASA.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case ""
                Exit Sub

            Case Else
                Select Case frmMain.CheckValue(sender.Text)
                    Case True
                        Select Case Val(sender.Text)
                            Case Is < -100
                                sender.Text = "-100"

                            Case Is > 100
                                sender.Text = "100"
                        End Select

                        ' Saturation runs from -100 to 100 and is stored shifted by 100 (0 to
                        ' 200); TmUpdate_Tick subtracts the same offset when it reads it back.
                        UASA.ScrollSet = sender.Text + 100
                        UpdateValue()
                End Select
        End Select
    End Sub
    Private Sub LABR_TextChanged(sender As Object, e As EventArgs) Handles LABR.TextChanged
        On Error Resume Next

        Select Case sender.Text
            Case ""
                Exit Sub

            Case Else
                Select Case frmMain.CheckValue(sender.Text)
                    Case True
                        Select Case Val(sender.Text)
                            Case Is < -100
                                sender.Text = "-100"

                            Case Is > 100
                                sender.Text = "100"
                        End Select

                        ' Brightness uses the same -100 to 100 range and +100 offset as
                        ' saturation.
                        UABR.ScrollSet = sender.Text + 100
                        UpdateValue()
                End Select
        End Select
    End Sub

    Private Sub LAHU_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles LAHU.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                e.Handled = True
            Case ChrW(Keys.Escape)
                e.Handled = True
        End Select
    End Sub
    Private Sub LASA_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles LASA.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                e.Handled = True
            Case ChrW(Keys.Escape)
                e.Handled = True
        End Select
    End Sub
    Private Sub LABR_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles LABR.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                e.Handled = True
            Case ChrW(Keys.Escape)
                e.Handled = True
        End Select
    End Sub

    Private Sub LARF_TextChanged(sender As Object, e As EventArgs) Handles LARF.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case ""
                Exit Sub
            Case Else
                Select Case frmMain.CheckValue(sender.Text)
                    Case True
                        Select Case Val(sender.Text)
                            Case Is < -180
                                sender.Text = "-180"
                            Case Is > 180
                                sender.Text = "180"
                        End Select
                        ' Reflection offset and rotation (below) both use the -180 to 180 range
                        ' with a +180 scroll offset, matching the subtraction in TmUpdate_Tick.
                        UARF.ScrollSet = sender.Text + 180
                        UpdateValue()
                End Select
        End Select
    End Sub
    Private Sub LARO_TextChanged(sender As Object, e As EventArgs) Handles LARO.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case ""
                Exit Sub
            Case Else
                Select Case frmMain.CheckValue(sender.Text)
                    Case True
                        Select Case Val(sender.Text)
                            Case Is < -180
                                sender.Text = "-180"
                            Case Is > 180
                                sender.Text = "180"
                        End Select
                        UARO.ScrollSet = sender.Text + 180
                        UpdateValue()
                End Select
        End Select
    End Sub
    Private Sub LARF_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles LARF.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                e.Handled = True
            Case ChrW(Keys.Escape)
                e.Handled = True
        End Select
    End Sub
    Private Sub LARO_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles LARO.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                e.Handled = True
            Case ChrW(Keys.Escape)
                e.Handled = True
        End Select
    End Sub


    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

    Public Sub TextSetup()
        On Error Resume Next
        ' Title and size boxes always show the current IMGP image size. Setting TXCS and TXBS
        ' raises their TextChanged handlers, which also move the scroll controls.
        Text = mLang.IR1000A & " - " & IMGP.Image.Width & "x" & IMGP.Image.Height

        TXCS.Text = IMGP.Image.Width
        TXBS.Text = IMGP.Image.Height
    End Sub

    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

    Public Sub UpdateImage(BackupOf As Boolean)
        On Error Resume Next

        ' The selected object record is a "|"-separated string. Field 70 holds the stream code and
        ' field 65 is the fallback, with "0" meaning none.
        Dim ObjectFields() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
        Dim ObjectWidth As String = ObjectFields(6)
        Dim ObjectHeight As String = ObjectFields(7)
        Dim StreamCode As String = ObjectFields(70)
        ' ImageObject records which field supplied the stream: 1 for field 70, 0 for the field-65
        ' fallback. If both fields are "0", the method returns without touching the image.
        Select Case StreamCode
            Case "0"
                StreamCode = ObjectFields(65)

                Select Case StreamCode
                    Case "0"
                        Exit Sub

                    Case Else
                        ImageObject = 0
                End Select
            Case Else
                ImageObject = 1
        End Select

        Select Case StreamCode
            Case "", "0"
            Case Else

                ' The stream is decoded by Guardian.ImageSetStream and wrapped in a new Bitmap, so
                ' IMGP receives a Bitmap instead of whatever image type the decoder returned.
                Dim BitMapX As Drawing.Image = Guardian.ImageSetStream(StreamCode, 0, 0, False)
                Dim StreamBitmap As New Bitmap(BitMapX)

                Select Case ImageObject
                    Case 0

                    Case 1
                        StreamBitmap = New Bitmap(BitMapX)
                End Select
                ' Bitmap is a reference type, so with BackupOf True, BackupImage, TempImage and
                ' IMGP.Image all refer to one Bitmap. TmUpdate_Tick copies TempImage before
                ' editing.
                Select Case BackupOf
                    Case True
                        BackupImage = StreamBitmap
                        TempImage = StreamBitmap
                    Case False
                End Select
                IMGP.Image = StreamBitmap

                ' UsingImage tracks the image currently shown; TmUpdate_Tick later replaces it
                ' with each rebuilt result.
                UsingImage = IMGP.Image

                TextSetup()
        End Select
    End Sub

    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

    Private Sub TmUpdate_Tick(sender As Object, e As EventArgs) Handles TmUpdate.Tick
        On Error Resume Next

        ' The timer is turned off at the start, so each Enabled = True elsewhere yields one
        ' rebuild, however long the rebuild takes.
        TmUpdate.Enabled = False

        If TextObject <> Nothing Then
            Me.Cursor = Cursors.WaitCursor

            ' Each rebuild starts from a copy of TempImage, so the effects replace the previous
            ' adjustment instead of stacking on the already edited IMGP image.
            Dim NewBitmap As New Bitmap(TempImage)

            ' Both branches assign the same value, so ColorRed always becomes the scroll value
            ' minus 180. The same holds for every Select Case that reads a scroll control below.
            Select Case ColorRed
                Case Is > 180
                    ColorRed = (UACR.ScrollSet - 180)
                Case Else
                    ColorRed = (UACR.ScrollSet - 180)
            End Select
            Select Case ColorGreen
                Case Is > 180
                    ColorGreen = (UACG.ScrollSet - 180)
                Case Else
                    ColorGreen = (UACG.ScrollSet - 180)
            End Select
            Select Case ColorBlue
                Case Is > 180
                    ColorBlue = (UACB.ScrollSet - 180)
                Case Else
                    ColorBlue = (UACB.ScrollSet - 180)
            End Select
            Select Case ColorHue
                Case Is > 180
                    ColorHue = (UAHU.ScrollSet - 180)
                Case Else
                    ColorHue = (UAHU.ScrollSet - 180)
            End Select
            Select Case ColorSaturation
                Case Is > 100
                    ColorSaturation = (UASA.ScrollSet - 100)
                Case Else
                    ColorSaturation = (UASA.ScrollSet - 100)
            End Select
            Select Case ColorLightness
                Case Is > 100
                    ColorLightness = (UABR.ScrollSet - 100)
                Case Else
                    ColorLightness = (UABR.ScrollSet - 100)
            End Select

            Dim NewImage As New Bitmap(NewBitmap)

            Dim Mask As New Bitmap32(NewImage)
            ' The transparency entry is read as a fraction, so 40 in LATR becomes 0.4 before the
            ' mask is rebuilt from the transparent result.
            Dim Transparency As String = Val(LATR.Text) / 100
            Mask.Bitmap = Mask.ImageTransparent(NewImage, Transparency)

            ' Colour shifts are passed as ratios in -1 to 1: a red scroll value of 270 gives
            ' ColorRed 90 and a factor of 0.5. Brightness likewise maps -100 to 100 onto -1 to 1.
            Mask.AdjustColors(ColorRed / 180, ColorGreen / 180, ColorBlue / 180)
            Mask.AdjustBrightness(ColorLightness / 100)

            NewBitmap = Mask.Bitmap

            Dim Matrix As New Drawing.Imaging.ColorMatrix
            ' Saturation becomes a multiplier from 0 to 2. A slider entry of -50 gives 50, then
            ' 0.5, and 0 gives 1, which leaves saturation unchanged. Hue is passed unscaled as
            ' -180 to 180.
            Dim Saturation As Single = ColorSaturation + 100
            Mask.SaturateMatrix(Matrix, Saturation / 100)
            Mask.HueRotateMatrix(Matrix, ColorHue)
            NewBitmap = Mask.DrawImageWithMatrix(NewBitmap, Matrix)

            Select Case SingleReflection
                Case Is > 180
                    SingleReflection = (UARF.ScrollSet - 180)
                Case Else
                    SingleReflection = (UARF.ScrollSet - 180)
            End Select

            Select Case SingleRotate
                Case Is > 180
                    SingleRotate = (UARO.ScrollSet - 180)
                Case Else
                    SingleRotate = (UARO.ScrollSet - 180)
            End Select

            'Reflection
            Select Case SingleReflection
                ' An offset of 0 skips the reflection entirely, so the canvas keeps its size.
                Case Is = 0
                Case Else
                    ' The canvas grows by half the height, with Double division and CInt banker's
                    ' rounding: a height of 101 gives 101 + 50.5 = 151.5, rounded to 152.
                    Dim SetHeight As Integer = NewBitmap.Height + (NewBitmap.Height / 2)
                    Dim ImageHR As New Bitmap(NewBitmap.Width, SetHeight)
                    Dim GraphicHR As Graphics = Graphics.FromImage(ImageHR)
                    Dim ReflectionHR As Image = Guardian.ImageReflection(NewBitmap, NewBitmap.Width, NewBitmap.Height, Guardian.ImageFadeColor, ChkReflection.Checked)
                    ' The reflection is drawn at full size just below the original, moved by the
                    ' offset. With height 200 and offset 10 it starts at y = 208, and only its top
                    ' 92 rows fit on the 300-row canvas.
                    GraphicHR.DrawImage(ReflectionHR, 0, SingleReflection + (NewBitmap.Height - 2), NewBitmap.Width, NewBitmap.Height)
                    ReflectionHR.Dispose()
                    ' The original is drawn after the reflection, so it covers any rows where a
                    ' negative offset pulls the reflection up beneath it.
                    GraphicHR.DrawImage(NewBitmap, 0, 0)
                    GraphicHR.Dispose()
                    NewBitmap = ImageHR
            End Select

            ' Rotation runs last, on the canvas that already includes any reflection, so it can
            ' change the final width and height.
            NewBitmap = Mask.ImageRotate(NewBitmap, SingleRotate)

            ' The size boxes receive the result's dimensions. That write runs their TextChanged
            ' handlers, which move the scroll controls and may resync proportionally.
            TXCS.Text = NewBitmap.Width
            TXBS.Text = NewBitmap.Height

            UsingImage = NewBitmap

            ' The image shown before this rebuild is pushed onto the undo list before IMGP is
            ' replaced, so undo returns to it.
            ImageUndoAdd(IMGP.Image)

            IMGP.Image = UsingImage
            AcceptChanges(False, False)

            ' Because errors are resumed, this line is still reached after a failed step, so the
            ' wait cursor is always cleared.
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
