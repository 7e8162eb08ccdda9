Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Namespace Global.Cratic.Technology

    ''' <summary>
    ''' The studio's image-processing class. It wraps a Bitmap and works on its pixels as 32-bit
    ''' ARGB (LockBits). The adjustments (AdjustBrightness, AdjustColors, AdjustContrast, Invert,
    ''' Grayscale, Solarize, Flatten, Randomize) change the wrapped Bitmap itself; the filters
    ''' (ApplyFilter, DetectEdges, Unsharp, RankFilter, Bevel, BevelEdges, OuterGlow, DropShadow)
    ''' leave it as it is and return a new Bitmap32. Pixels beyond the border count as copies of
    ''' the nearest border pixel, so a one-colour picture stays one colour under any kernel.
    ''' </summary>
    Public Class Bitmap32

        ''' <summary>
        ''' A convolution kernel: each channel becomes the kernel-weighted sum of the pixels around
        ''' it, divided by Divisor, plus Offset. Kernel(row, column); its centre is the cell
        ''' (rows \ 2, columns \ 2).
        ''' </summary>
        Public Class Filter
            Public ReadOnly Kernel(,) As Single
            Public ReadOnly Divisor As Single
            Public ReadOnly Offset As Single

            Public Sub New(ByVal Kernel(,) As Single, ByVal Divisor As Single, ByVal Offset As Single)
                Me.Kernel = Kernel
                Me.Divisor = Divisor
                Me.Offset = Offset
            End Sub
        End Class

        '---EDGE DETECTION: a flat area gives 0, an edge in the kernel's direction gives light----
        Public Shared ReadOnly EdgeDetectionFilterULtoLR As New Filter(New Single(,) {{-5, 0, 0}, {0, 0, 0}, {0, 0, 5}}, 1, 0)
        Public Shared ReadOnly EdgeDetectionFilterTopToBottom As New Filter(New Single(,) {{0, -5, 0}, {0, 0, 0}, {0, 5, 0}}, 1, 0)
        Public Shared ReadOnly EdgeDetectionFilterLeftToRight As New Filter(New Single(,) {{0, 0, 0}, {-5, 0, 5}, {0, 0, 0}}, 1, 0)
        Public Shared ReadOnly Prewitt4x4H As New Filter(New Single(,) {{-3, -1, 1, 3}, {-3, -1, 1, 3}, {-3, -1, 1, 3}, {-3, -1, 1, 3}}, 4, 0)
        Public Shared ReadOnly Prewitt3x3H As New Filter(New Single(,) {{-1, 0, 1}, {-1, 0, 1}, {-1, 0, 1}}, 1, 0)
        Public Shared ReadOnly Prewitt3x3V As New Filter(New Single(,) {{-1, -1, -1}, {0, 0, 0}, {1, 1, 1}}, 1, 0)
        Public Shared ReadOnly SobelH As New Filter(New Single(,) {{-1, 0, 1}, {-2, 0, 2}, {-1, 0, 1}}, 1, 0)
        Public Shared ReadOnly SobelV As New Filter(New Single(,) {{-1, -2, -1}, {0, 0, 0}, {1, 2, 1}}, 1, 0)

        '---BLUR: the weights sum to the divisor, so a flat area keeps its colour-----------------
        Public Shared ReadOnly BlurFilter5x5Gaussian As New Filter(New Single(,) {{1, 4, 6, 4, 1}, {4, 16, 24, 16, 4}, {6, 24, 36, 24, 6}, {4, 16, 24, 16, 4}, {1, 4, 6, 4, 1}}, 256, 0)
        Public Shared ReadOnly BlurFilter5x5Mean As New Filter(New Single(,) {{1, 1, 1, 1, 1}, {1, 1, 1, 1, 1}, {1, 1, 1, 1, 1}, {1, 1, 1, 1, 1}, {1, 1, 1, 1, 1}}, 25, 0)

        '---HIGH PASS and EMBOSS: the weights sum to 0, a flat area becomes the middle grey-------
        Public Shared ReadOnly HighPassFilter3x3 As New Filter(New Single(,) {{-1, -1, -1}, {-1, 8, -1}, {-1, -1, -1}}, 1, 128)
        Public Shared ReadOnly HighPassFilter5x5 As New Filter(New Single(,) {{-1, -1, -1, -1, -1}, {-1, -1, -1, -1, -1}, {-1, -1, 24, -1, -1}, {-1, -1, -1, -1, -1}, {-1, -1, -1, -1, -1}}, 1, 128)
        Public Shared ReadOnly EmbossingFilter As New Filter(New Single(,) {{-1, -1, 0}, {-1, 0, 1}, {0, 1, 1}}, 1, 128)
        Public Shared ReadOnly EmbossingFilter2 As New Filter(New Single(,) {{-2, -1, 0}, {-1, 0, 1}, {0, 1, 2}}, 1, 128)

        '---BOOST: the picture plus its high pass; the weights sum to the divisor-----------------
        Public Shared ReadOnly BoostFilter3x3 As New Filter(New Single(,) {{-1, -1, -1}, {-1, 10, -1}, {-1, -1, -1}}, 2, 0)

        Private Const BevelStrength As Single = 0.5

        Private m_Bitmap As System.Drawing.Bitmap

        Public Sub New(ByVal Bmp As System.Drawing.Bitmap)
            m_Bitmap = Bmp
        End Sub

        Public Property Bitmap As System.Drawing.Bitmap
            Get
                Return m_Bitmap
            End Get
            Set(ByVal value As System.Drawing.Bitmap)
                m_Bitmap = value
            End Set
        End Property

        '=====================================================================
        '----ADJUSTMENTS (in place)
        '=====================================================================

        ''' <summary>
        ''' Adds Amount (-1 to 1, a share of 255) to red, green and blue: -1 makes every pixel
        ''' black and keeps its alpha.
        ''' </summary>
        Public Sub AdjustBrightness(ByVal Amount As Single)
            AdjustColors(Amount, Amount, Amount)
        End Sub

        ''' <summary>
        ''' Adds Red, Green and Blue (-1 to 1, shares of 255) to their channels. After
        ''' AdjustBrightness(-1) this paints the picture's shape in the colour (R/255, G/255, B/255).
        ''' </summary>
        Public Sub AdjustColors(ByVal Red As Single, ByVal Green As Single, ByVal Blue As Single)
            Dim AddOf() As Single = {Blue * 255, Green * 255, Red * 255}
            Dim Pixels() As Byte = GetPixels(m_Bitmap)
            For i As Integer = 0 To Pixels.Length - 1 Step 4
                For c As Integer = 0 To 2
                    Pixels(i + c) = ToByte(Pixels(i + c) + AddOf(c))
                Next
            Next
            SetPixels(m_Bitmap, Pixels)
        End Sub

        ''' <summary>
        ''' Spreads the channels away from Middle by Amount percent (negative values pull them
        ''' together).
        ''' </summary>
        Public Sub AdjustContrast(ByVal Amount As Single, ByVal Middle As Integer)
            Dim Factor As Single = (100 + Amount) / 100
            Dim Pixels() As Byte = GetPixels(m_Bitmap)
            For i As Integer = 0 To Pixels.Length - 1 Step 4
                For c As Integer = 0 To 2
                    Pixels(i + c) = ToByte(Middle + (Pixels(i + c) - Middle) * Factor)
                Next
            Next
            SetPixels(m_Bitmap, Pixels)
        End Sub

        Public Sub Invert()
            Dim Pixels() As Byte = GetPixels(m_Bitmap)
            For i As Integer = 0 To Pixels.Length - 1 Step 4
                For c As Integer = 0 To 2
                    Pixels(i + c) = 255 - Pixels(i + c)
                Next
            Next
            SetPixels(m_Bitmap, Pixels)
        End Sub

        Public Sub Grayscale()
            Dim Pixels() As Byte = GetPixels(m_Bitmap)
            For i As Integer = 0 To Pixels.Length - 1 Step 4
                Dim Gray As Byte = ToByte(Luminance(Pixels, i))
                Pixels(i) = Gray : Pixels(i + 1) = Gray : Pixels(i + 2) = Gray
            Next
            SetPixels(m_Bitmap, Pixels)
        End Sub

        ''' <summary>
        ''' Inverts every channel value above the middle (128 and up), as an over-exposed film does.
        ''' </summary>
        Public Sub Solarize()
            Dim Pixels() As Byte = GetPixels(m_Bitmap)
            For i As Integer = 0 To Pixels.Length - 1 Step 4
                For c As Integer = 0 To 2
                    If Pixels(i + c) > 127 Then Pixels(i + c) = 255 - Pixels(i + c)
                Next
            Next
            SetPixels(m_Bitmap, Pixels)
        End Sub

        ''' <summary>
        ''' Posterizes: each channel is rounded to the nearest of Levels even steps from 0 to 255.
        ''' </summary>
        Public Sub Flatten(ByVal Levels As Integer)
            Dim StepOf As Single = 255 / (Levels - 1)
            Dim Pixels() As Byte = GetPixels(m_Bitmap)
            For i As Integer = 0 To Pixels.Length - 1 Step 4
                For c As Integer = 0 To 2
                    Pixels(i + c) = ToByte(Math.Round(Pixels(i + c) / StepOf) * StepOf)
                Next
            Next
            SetPixels(m_Bitmap, Pixels)
        End Sub

        ''' <summary>
        ''' Every pixel takes the colour of a pixel picked at random up to Amount pixels away.
        ''' </summary>
        Public Sub Randomize(ByVal Amount As Integer)
            Dim W As Integer = m_Bitmap.Width
            Dim H As Integer = m_Bitmap.Height
            Dim Source() As Byte = GetPixels(m_Bitmap)
            Dim Pixels(Source.Length - 1) As Byte
            Dim RandomOf As New Random
            For y As Integer = 0 To H - 1
                For x As Integer = 0 To W - 1
                    Dim sx As Integer = Clamp(x + RandomOf.Next(-Amount, Amount + 1), W)
                    Dim sy As Integer = Clamp(y + RandomOf.Next(-Amount, Amount + 1), H)
                    Array.Copy(Source, (sy * W + sx) * 4, Pixels, (y * W + x) * 4, 4)
                Next
            Next
            SetPixels(m_Bitmap, Pixels)
        End Sub

        '=====================================================================
        '----FILTERS (new Bitmap32)
        '=====================================================================

        ''' <summary>
        ''' Runs the kernel over red, green and blue; over alpha too when FilterAlpha is True, else
        ''' alpha stays.
        ''' </summary>
        Public Function ApplyFilter(ByVal FilterOf As Filter, ByVal FilterAlpha As Boolean) As Bitmap32
            Dim W As Integer = m_Bitmap.Width
            Dim H As Integer = m_Bitmap.Height
            Dim Source() As Byte = GetPixels(m_Bitmap)
            Dim Values() As Single = ToSingles(Source)
            Dim Pixels(Source.Length - 1) As Byte
            Dim LastChannel As Integer = If(FilterAlpha, 3, 2)
            For y As Integer = 0 To H - 1
                For x As Integer = 0 To W - 1
                    Dim i As Integer = (y * W + x) * 4
                    Pixels(i + 3) = Source(i + 3)
                    For c As Integer = 0 To LastChannel
                        Pixels(i + c) = ToByte(Convolve(Values, 4, c, W, H, x, y, FilterOf) + FilterOf.Offset)
                    Next
                Next
            Next
            Return New Bitmap32(NewBitmap(W, H, Pixels))
        End Function

        ''' <summary>
        ''' Edge strength: the length of the (horizontal, vertical) kernel pair's answer. With
        ''' Grayscale it is taken from the pixels' brightness and shown grey, else per channel. With
        ''' AddToImage the strength lightens the picture itself, else it stands on black.
        ''' </summary>
        Public Function DetectEdges(ByVal FilterH As Filter, ByVal FilterV As Filter, ByVal AddToImage As Boolean, ByVal Grayscale As Boolean) As Bitmap32
            Dim W As Integer = m_Bitmap.Width
            Dim H As Integer = m_Bitmap.Height
            Dim Source() As Byte = GetPixels(m_Bitmap)
            Dim Values() As Single = ToSingles(Source)
            Dim Pixels(Source.Length - 1) As Byte
            Dim Gray(W * H - 1) As Single
            For p As Integer = 0 To Gray.Length - 1
                Gray(p) = Luminance(Source, p * 4)
            Next
            For y As Integer = 0 To H - 1
                For x As Integer = 0 To W - 1
                    Dim i As Integer = (y * W + x) * 4
                    Dim Edge As Single = 0
                    For c As Integer = 0 To 2
                        If Grayscale = False OrElse c = 0 Then
                            Dim eH As Single = If(Grayscale, Convolve(Gray, 1, 0, W, H, x, y, FilterH), Convolve(Values, 4, c, W, H, x, y, FilterH))
                            Dim eV As Single = If(Grayscale, Convolve(Gray, 1, 0, W, H, x, y, FilterV), Convolve(Values, 4, c, W, H, x, y, FilterV))
                            Edge = CSng(Math.Sqrt(eH * eH + eV * eV))
                        End If
                        Pixels(i + c) = ToByte(If(AddToImage, Source(i + c), 0) + Edge)
                    Next
                    Pixels(i + 3) = Source(i + 3)
                Next
            Next
            Return New Bitmap32(NewBitmap(W, H, Pixels))
        End Function

        ''' <summary>
        ''' Unsharp mask: the picture plus Amount times its difference from the blurred picture.
        ''' </summary>
        Public Function Unsharp(ByVal BlurFilter As Filter, ByVal Amount As Integer) As Bitmap32
            Dim W As Integer = m_Bitmap.Width
            Dim H As Integer = m_Bitmap.Height
            Dim Source() As Byte = GetPixels(m_Bitmap)
            Dim Values() As Single = ToSingles(Source)
            Dim Pixels(Source.Length - 1) As Byte
            For y As Integer = 0 To H - 1
                For x As Integer = 0 To W - 1
                    Dim i As Integer = (y * W + x) * 4
                    For c As Integer = 0 To 2
                        Dim Blurred As Single = Convolve(Values, 4, c, W, H, x, y, BlurFilter) + BlurFilter.Offset
                        Pixels(i + c) = ToByte(Source(i + c) + Amount * (Source(i + c) - Blurred))
                    Next
                    Pixels(i + 3) = Source(i + 3)
                Next
            Next
            Return New Bitmap32(NewBitmap(W, H, Pixels))
        End Function

        ''' <summary>
        ''' Rank filter over a window reaching HalfW pixels left and right and HalfH up and down:
        ''' each channel takes the value at place Rank of the window's sorted values (0 the
        ''' smallest; the window holds (2 HalfW + 1) x (2 HalfH + 1) values).
        ''' </summary>
        Public Function RankFilter(ByVal HalfW As Integer, ByVal HalfH As Integer, ByVal Rank As Integer) As Bitmap32
            Dim W As Integer = m_Bitmap.Width
            Dim H As Integer = m_Bitmap.Height
            Dim Source() As Byte = GetPixels(m_Bitmap)
            Dim Pixels(Source.Length - 1) As Byte
            Dim Count(255) As Integer
            Rank = Math.Max(0, Math.Min(Rank, (2 * HalfW + 1) * (2 * HalfH + 1) - 1))
            For c As Integer = 0 To 3
                For y As Integer = 0 To H - 1
                    ' A histogram of the window slides along the row: one column leaves and one
                    ' comes in at each step.
                    Array.Clear(Count, 0, 256)
                    For wx As Integer = -HalfW To HalfW
                        AddColumn(Count, Source, c, W, H, Clamp(wx, W), y, HalfH, 1)
                    Next
                    For x As Integer = 0 To W - 1
                        If x > 0 Then
                            AddColumn(Count, Source, c, W, H, Clamp(x - 1 - HalfW, W), y, HalfH, -1)
                            AddColumn(Count, Source, c, W, H, Clamp(x + HalfW, W), y, HalfH, 1)
                        End If
                        Dim Value As Integer = 0
                        Dim Below As Integer = Count(0)
                        Do While Below <= Rank
                            Value += 1
                            Below += Count(Value)
                        Loop
                        Pixels((y * W + x) * 4 + c) = CByte(Value)
                    Next
                Next
            Next
            Return New Bitmap32(NewBitmap(W, H, Pixels))
        End Function

        ''' <summary>
        ''' A raised frame Width pixels wide along the picture's border, lit from the top left
        ''' (Sunken turns the light round).
        ''' </summary>
        Public Function Bevel(ByVal Width As Integer, ByVal Sunken As Boolean) As Bitmap32
            Return Bevelled(Width, Sunken, BevelStrength, False)
        End Function

        ''' <summary>
        ''' A raised rim Width pixels wide along the edges of the picture's opaque shape, lit from
        ''' the top left with Strength (0 to 1); Sunken turns the light round.
        ''' </summary>
        Public Function BevelEdges(ByVal Width As Integer, ByVal Sunken As Boolean, ByVal Strength As Single) As Bitmap32
            Return Bevelled(Width, Sunken, Strength, True)
        End Function

        ''' <summary>
        ''' A glow of GlowColor fading out over Width pixels around the picture's opaque shape. The
        ''' picture grows by Width on every side; with GlowOnly the picture is left out.
        ''' </summary>
        Public Function OuterGlow(ByVal Width As Integer, ByVal GlowColor As Color, ByVal GlowOnly As Boolean) As Bitmap32
            Dim W As Integer = m_Bitmap.Width
            Dim H As Integer = m_Bitmap.Height
            Dim Source() As Byte = GetPixels(m_Bitmap)
            Dim CW As Integer = W + 2 * Width
            Dim CH As Integer = H + 2 * Width
            Dim Shape(CW * CH - 1) As Boolean
            For y As Integer = 0 To H - 1
                For x As Integer = 0 To W - 1
                    Shape((y + Width) * CW + x + Width) = Source((y * W + x) * 4 + 3) > 127
                Next
            Next
            Dim Distance() As Single = DistanceMap(Shape, CW, CH)
            Dim Pixels(CW * CH * 4 - 1) As Byte
            For p As Integer = 0 To CW * CH - 1
                Dim Fade As Single = If(Width > 0, 1 - Distance(p) / Width, If(Distance(p) = 0, 1, 0))
                SetColor(Pixels, p * 4, GlowColor, GlowColor.A * Math.Max(0, Fade))
            Next
            If GlowOnly = False Then DrawOver(Pixels, CW, Source, W, H, Width, Width)
            Return New Bitmap32(NewBitmap(CW, CH, Pixels))
        End Function

        ''' <summary>
        ''' A soft shadow of ShadowColor, Offset pixels down and right of the picture's shape. The
        ''' picture grows to the right and bottom to hold it; with ShadowOnly the picture is left out.
        ''' </summary>
        Public Function DropShadow(ByVal Offset As Integer, ByVal ShadowColor As Color, ByVal ShadowOnly As Boolean) As Bitmap32
            Dim W As Integer = m_Bitmap.Width
            Dim H As Integer = m_Bitmap.Height
            Dim Source() As Byte = GetPixels(m_Bitmap)
            Dim Soft As Integer = Math.Max(1, Offset \ 2)
            Dim CW As Integer = W + Offset + Soft
            Dim CH As Integer = H + Offset + Soft
            Dim Alpha(CW * CH - 1) As Single
            For y As Integer = 0 To H - 1
                For x As Integer = 0 To W - 1
                    Alpha((y + Offset) * CW + x + Offset) = Source((y * W + x) * 4 + 3)
                Next
            Next
            Alpha = BoxBlur(Alpha, CW, CH, Soft)
            Dim Pixels(CW * CH * 4 - 1) As Byte
            For p As Integer = 0 To CW * CH - 1
                SetColor(Pixels, p * 4, ShadowColor, Alpha(p) * ShadowColor.A / 255)
            Next
            If ShadowOnly = False Then DrawOver(Pixels, CW, Source, W, H, 0, 0)
            Return New Bitmap32(NewBitmap(CW, CH, Pixels))
        End Function

        '=====================================================================
        '----PICTURES and COLOUR MATRICES (new Bitmap)
        '=====================================================================

        ''' <summary>
        ''' A copy of Bmp with every pixel's alpha multiplied by Opacity (0 clear, 1 as it was).
        ''' </summary>
        Public Function ImageTransparent(ByVal Bmp As System.Drawing.Bitmap, ByVal Opacity As Single) As System.Drawing.Bitmap
            Dim Pixels() As Byte = GetPixels(Bmp)
            For i As Integer = 3 To Pixels.Length - 1 Step 4
                Pixels(i) = ToByte(Pixels(i) * Opacity)
            Next
            Return NewBitmap(Bmp.Width, Bmp.Height, Pixels)
        End Function

        ''' <summary>
        ''' Adds a saturation change to the matrix: 0 grey, 1 unchanged, above 1 stronger colours.
        ''' </summary>
        Public Sub SaturateMatrix(ByVal Matrix As ColorMatrix, ByVal Saturation As Single)
            Dim s As Single = Saturation
            MultiplyMatrix(Matrix, New Single(,) {
                {0.213F + 0.787F * s, 0.213F - 0.213F * s, 0.213F - 0.213F * s},
                {0.715F - 0.715F * s, 0.715F + 0.285F * s, 0.715F - 0.715F * s},
                {0.072F - 0.072F * s, 0.072F - 0.072F * s, 0.072F + 0.928F * s}})
        End Sub

        ''' <summary>
        ''' Adds a turn of the hue by Degrees to the matrix, keeping the brightness.
        ''' </summary>
        Public Sub HueRotateMatrix(ByVal Matrix As ColorMatrix, ByVal Degrees As Single)
            Dim Cos As Single = CSng(Math.Cos(Degrees * Math.PI / 180))
            Dim Sin As Single = CSng(Math.Sin(Degrees * Math.PI / 180))
            MultiplyMatrix(Matrix, New Single(,) {
                {0.213F + Cos * 0.787F - Sin * 0.213F, 0.213F - Cos * 0.213F + Sin * 0.143F, 0.213F - Cos * 0.213F - Sin * 0.787F},
                {0.715F - Cos * 0.715F - Sin * 0.715F, 0.715F + Cos * 0.285F + Sin * 0.14F, 0.715F - Cos * 0.715F + Sin * 0.715F},
                {0.072F - Cos * 0.072F + Sin * 0.928F, 0.072F - Cos * 0.072F - Sin * 0.283F, 0.072F + Cos * 0.928F + Sin * 0.072F}})
        End Sub

        ''' <summary>
        ''' A copy of Bmp with every pixel's (R, G, B, A, 1) row multiplied by the colour matrix.
        ''' </summary>
        Public Function DrawImageWithMatrix(ByVal Bmp As System.Drawing.Bitmap, ByVal Matrix As ColorMatrix) As System.Drawing.Bitmap
            Dim m(4, 4) As Single
            For r As Integer = 0 To 4
                For c As Integer = 0 To 4
                    m(r, c) = Matrix.Item(r, c)
                Next
            Next
            Dim Pixels() As Byte = GetPixels(Bmp)
            Dim Value(3) As Single
            For i As Integer = 0 To Pixels.Length - 1 Step 4
                ' Memory order is B, G, R, A; the matrix rows and columns are R, G, B, A, 1.
                Value(0) = Pixels(i + 2) / 255.0F : Value(1) = Pixels(i + 1) / 255.0F
                Value(2) = Pixels(i) / 255.0F : Value(3) = Pixels(i + 3) / 255.0F
                For c As Integer = 0 To 3
                    Dim Sum As Single = m(4, c)
                    For r As Integer = 0 To 3
                        Sum += Value(r) * m(r, c)
                    Next
                    Pixels(i + If(c = 3, 3, 2 - c)) = ToByte(Sum * 255)
                Next
            Next
            Return NewBitmap(Bmp.Width, Bmp.Height, Pixels)
        End Function

        ''' <summary>
        ''' Bmp turned by Angle degrees (clockwise) round its centre, on a transparent picture just
        ''' large enough to hold all of it.
        ''' </summary>
        Public Function ImageRotate(ByVal Bmp As System.Drawing.Bitmap, ByVal Angle As Single) As System.Drawing.Bitmap
            Dim Radians As Double = Angle * Math.PI / 180
            Dim Cos As Double = Math.Abs(Math.Cos(Radians))
            Dim Sin As Double = Math.Abs(Math.Sin(Radians))
            ' A hair is taken off before rounding up, so 0 and 90 degrees keep the exact size.
            Dim W As Integer = CInt(Math.Ceiling(Bmp.Width * Cos + Bmp.Height * Sin - 0.001))
            Dim H As Integer = CInt(Math.Ceiling(Bmp.Width * Sin + Bmp.Height * Cos - 0.001))
            Dim ReturnValue As New System.Drawing.Bitmap(W, H, PixelFormat.Format32bppArgb)
            Using gfx As Graphics = Graphics.FromImage(ReturnValue), Edges As New ImageAttributes
                gfx.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                gfx.TranslateTransform(W / 2.0F, H / 2.0F)
                gfx.RotateTransform(Angle)
                ' Mirrored wrapping keeps the border pixels from blending with the clear outside.
                Edges.SetWrapMode(Drawing2D.WrapMode.TileFlipXY)
                gfx.TranslateTransform(-Bmp.Width / 2.0F, -Bmp.Height / 2.0F)
                gfx.DrawImage(Bmp, New Rectangle(0, 0, Bmp.Width, Bmp.Height), 0, 0, Bmp.Width, Bmp.Height, GraphicsUnit.Pixel, Edges)
            End Using
            Return ReturnValue
        End Function

        '=====================================================================
        '----SUB ROUTINES
        '=====================================================================

        Private Shared Function GetPixels(ByVal Bmp As System.Drawing.Bitmap) As Byte()
            Dim W As Integer = Bmp.Width
            Dim H As Integer = Bmp.Height
            Dim Pixels(W * H * 4 - 1) As Byte
            Dim Data As BitmapData = Bmp.LockBits(New Rectangle(0, 0, W, H), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            Try
                For y As Integer = 0 To H - 1
                    Marshal.Copy(IntPtr.Add(Data.Scan0, y * Data.Stride), Pixels, y * W * 4, W * 4)
                Next
            Finally
                Bmp.UnlockBits(Data)
            End Try
            Return Pixels
        End Function

        Private Shared Sub SetPixels(ByVal Bmp As System.Drawing.Bitmap, ByVal Pixels() As Byte)
            Dim W As Integer = Bmp.Width
            Dim H As Integer = Bmp.Height
            Dim Data As BitmapData = Bmp.LockBits(New Rectangle(0, 0, W, H), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
            Try
                For y As Integer = 0 To H - 1
                    Marshal.Copy(Pixels, y * W * 4, IntPtr.Add(Data.Scan0, y * Data.Stride), W * 4)
                Next
            Finally
                Bmp.UnlockBits(Data)
            End Try
        End Sub

        Private Shared Function NewBitmap(ByVal W As Integer, ByVal H As Integer, ByVal Pixels() As Byte) As System.Drawing.Bitmap
            Dim ReturnValue As New System.Drawing.Bitmap(W, H, PixelFormat.Format32bppArgb)
            SetPixels(ReturnValue, Pixels)
            Return ReturnValue
        End Function

        Private Shared Function ToByte(ByVal Value As Single) As Byte
            If Value <= 0 Then Return 0
            If Value >= 255 Then Return 255
            Return CByte(Value)
        End Function

        Private Shared Function Clamp(ByVal Index As Integer, ByVal Size As Integer) As Integer
            If Index < 0 Then Return 0
            If Index >= Size Then Return Size - 1
            Return Index
        End Function

        Private Shared Function ToSingles(ByVal Pixels() As Byte) As Single()
            Dim Values(Pixels.Length - 1) As Single
            For i As Integer = 0 To Pixels.Length - 1
                Values(i) = Pixels(i)
            Next
            Return Values
        End Function

        Private Shared Function Luminance(ByVal Pixels() As Byte, ByVal i As Integer) As Single
            Return 0.114F * Pixels(i) + 0.587F * Pixels(i + 1) + 0.299F * Pixels(i + 2)
        End Function

        ''' <summary>
        ''' The kernel-weighted sum around (x, y) of one channel, divided by the divisor. Values
        ''' holds StepOf numbers per pixel and Channel picks one of them.
        ''' </summary>
        Private Shared Function Convolve(ByVal Values() As Single, ByVal StepOf As Integer, ByVal Channel As Integer, ByVal W As Integer, ByVal H As Integer, ByVal x As Integer, ByVal y As Integer, ByVal FilterOf As Filter) As Single
            Dim Rows As Integer = FilterOf.Kernel.GetLength(0)
            Dim Columns As Integer = FilterOf.Kernel.GetLength(1)
            Dim Sum As Single = 0
            For ky As Integer = 0 To Rows - 1
                Dim sy As Integer = Clamp(y + ky - Rows \ 2, H)
                For kx As Integer = 0 To Columns - 1
                    Dim sx As Integer = Clamp(x + kx - Columns \ 2, W)
                    Sum += FilterOf.Kernel(ky, kx) * Values((sy * W + sx) * StepOf + Channel)
                Next
            Next
            Return Sum / FilterOf.Divisor
        End Function

        Private Shared Sub AddColumn(ByVal Count() As Integer, ByVal Source() As Byte, ByVal Channel As Integer, ByVal W As Integer, ByVal H As Integer, ByVal x As Integer, ByVal y As Integer, ByVal HalfH As Integer, ByVal Amount As Integer)
            For wy As Integer = y - HalfH To y + HalfH
                Dim Value As Byte = Source((Clamp(wy, H) * W + x) * 4 + Channel)
                Count(Value) += Amount
            Next
        End Sub

        ''' <summary>
        ''' Shades a rim Width pixels wide: the rim's height climbs from 0 at the edge to 1 Width
        ''' pixels in, and each pixel is lightened or darkened by how much its slope faces the top
        ''' left. The edge is the picture's border, and with ShapeEdges also its transparent pixels.
        ''' </summary>
        Private Function Bevelled(ByVal Width As Integer, ByVal Sunken As Boolean, ByVal Strength As Single, ByVal ShapeEdges As Boolean) As Bitmap32
            Dim W As Integer = m_Bitmap.Width
            Dim H As Integer = m_Bitmap.Height
            Dim Source() As Byte = GetPixels(m_Bitmap)
            Dim Pixels() As Byte = CType(Source.Clone, Byte())
            ' One row and column of edge all round the picture.
            Dim PW As Integer = W + 2
            Dim PH As Integer = H + 2
            Dim Edge(PW * PH - 1) As Boolean
            For py As Integer = 0 To PH - 1
                For px As Integer = 0 To PW - 1
                    If px = 0 OrElse py = 0 OrElse px = PW - 1 OrElse py = PH - 1 Then
                        Edge(py * PW + px) = True
                    ElseIf ShapeEdges Then
                        Edge(py * PW + px) = Source(((py - 1) * W + px - 1) * 4 + 3) < 128
                    End If
                Next
            Next
            Dim Height() As Single = DistanceMap(Edge, PW, PH)
            For p As Integer = 0 To Height.Length - 1
                Height(p) = Math.Min(Height(p), Width) / Width
            Next
            For y As Integer = 0 To H - 1
                For x As Integer = 0 To W - 1
                    Dim p As Integer = (y + 1) * PW + x + 1
                    If Edge(p) = False Then
                        Dim Slope As Single = ((Height(p + 1) - Height(p - 1)) / 2 + (Height(p + PW) - Height(p - PW)) / 2) * Width
                        Dim Light As Single = Math.Max(-1, Math.Min(1, Slope)) * Strength
                        If Sunken Then Light = -Light
                        Dim i As Integer = (y * W + x) * 4
                        For c As Integer = 0 To 2
                            If Light > 0 Then
                                Pixels(i + c) = ToByte(Source(i + c) + (255 - Source(i + c)) * Light)
                            Else
                                Pixels(i + c) = ToByte(Source(i + c) * (1 + Light))
                            End If
                        Next
                    End If
                Next
            Next
            Return New Bitmap32(NewBitmap(W, H, Pixels))
        End Function

        ''' <summary>
        ''' For every pixel the distance to the nearest True pixel of Feature (two-pass chamfer, 1
        ''' straight and 1.41 diagonal).
        ''' </summary>
        Private Shared Function DistanceMap(ByVal Feature() As Boolean, ByVal W As Integer, ByVal H As Integer) As Single()
            Const Diagonal As Single = 1.41421354F
            Dim D(W * H - 1) As Single
            For p As Integer = 0 To D.Length - 1
                D(p) = If(Feature(p), 0, Single.MaxValue / 2)
            Next
            For y As Integer = 0 To H - 1
                For x As Integer = 0 To W - 1
                    Dim p As Integer = y * W + x
                    If x > 0 Then D(p) = Math.Min(D(p), D(p - 1) + 1)
                    If y > 0 Then
                        D(p) = Math.Min(D(p), D(p - W) + 1)
                        If x > 0 Then D(p) = Math.Min(D(p), D(p - W - 1) + Diagonal)
                        If x < W - 1 Then D(p) = Math.Min(D(p), D(p - W + 1) + Diagonal)
                    End If
                Next
            Next
            For y As Integer = H - 1 To 0 Step -1
                For x As Integer = W - 1 To 0 Step -1
                    Dim p As Integer = y * W + x
                    If x < W - 1 Then D(p) = Math.Min(D(p), D(p + 1) + 1)
                    If y < H - 1 Then
                        D(p) = Math.Min(D(p), D(p + W) + 1)
                        If x < W - 1 Then D(p) = Math.Min(D(p), D(p + W + 1) + Diagonal)
                        If x > 0 Then D(p) = Math.Min(D(p), D(p + W - 1) + Diagonal)
                    End If
                Next
            Next
            Return D
        End Function

        ''' <summary>
        ''' A box blur of Radius pixels, across and then down.
        ''' </summary>
        Private Shared Function BoxBlur(ByVal Values() As Single, ByVal W As Integer, ByVal H As Integer, ByVal Radius As Integer) As Single()
            Dim Across(Values.Length - 1) As Single
            Dim Down(Values.Length - 1) As Single
            Dim Size As Integer = 2 * Radius + 1
            For y As Integer = 0 To H - 1
                For x As Integer = 0 To W - 1
                    Dim Sum As Single = 0
                    For k As Integer = x - Radius To x + Radius
                        If k >= 0 AndAlso k < W Then Sum += Values(y * W + k)
                    Next
                    Across(y * W + x) = Sum / Size
                Next
            Next
            For y As Integer = 0 To H - 1
                For x As Integer = 0 To W - 1
                    Dim Sum As Single = 0
                    For k As Integer = y - Radius To y + Radius
                        If k >= 0 AndAlso k < H Then Sum += Across(k * W + x)
                    Next
                    Down(y * W + x) = Sum / Size
                Next
            Next
            Return Down
        End Function

        Private Shared Sub SetColor(ByVal Pixels() As Byte, ByVal i As Integer, ByVal ColorOf As Color, ByVal Alpha As Single)
            Pixels(i) = ColorOf.B
            Pixels(i + 1) = ColorOf.G
            Pixels(i + 2) = ColorOf.R
            Pixels(i + 3) = ToByte(Alpha)
        End Sub

        ''' <summary>
        ''' Lays the picture Source (W x H) over Canvas (CW wide) at (Left, Top), blending by alpha.
        ''' </summary>
        Private Shared Sub DrawOver(ByVal Canvas() As Byte, ByVal CW As Integer, ByVal Source() As Byte, ByVal W As Integer, ByVal H As Integer, ByVal Left As Integer, ByVal Top As Integer)
            For y As Integer = 0 To H - 1
                For x As Integer = 0 To W - 1
                    Dim s As Integer = (y * W + x) * 4
                    Dim d As Integer = ((y + Top) * CW + x + Left) * 4
                    Dim sa As Single = Source(s + 3) / 255.0F
                    Dim da As Single = Canvas(d + 3) / 255.0F
                    Dim oa As Single = sa + da * (1 - sa)
                    If oa > 0 Then
                        For c As Integer = 0 To 2
                            Canvas(d + c) = ToByte((Source(s + c) * sa + Canvas(d + c) * da * (1 - sa)) / oa)
                        Next
                    End If
                    Canvas(d + 3) = ToByte(oa * 255)
                Next
            Next
        End Sub

        Private Shared Sub MultiplyMatrix(ByVal Matrix As ColorMatrix, ByVal Op(,) As Single)
            ' Row vectors: a colour goes through Matrix first and then Op (R, G, B rows and
            ' columns; alpha and the offset row pass through Op unchanged).
            Dim Result(4, 2) As Single
            For r As Integer = 0 To 4
                For c As Integer = 0 To 2
                    Dim Sum As Single = 0
                    For k As Integer = 0 To 2
                        Sum += Matrix.Item(r, k) * Op(k, c)
                    Next
                    Result(r, c) = Sum
                Next
            Next
            For r As Integer = 0 To 4
                For c As Integer = 0 To 2
                    Matrix.Item(r, c) = Result(r, c)
                Next
            Next
        End Sub

    End Class

End Namespace
