' Appends a scaled outline to a caller-supplied GraphicsPath, fitted to a bounding box given as
' position and size. SH1350 picks the outline by an integer code and builds one point per entry
' from a fixed set of divisors. Each divisor is applied to the box width or height and added to
' the box's top-left corner. The points then go to GraphicsPath as a cardinal spline through them.
' Codes without an outline get a crossed rectangle instead. The path is both input and output: the
' method starts a new figure, appends to it, then closes every open figure in the path, so figures
' the caller left open beforehand are closed too.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports Microsoft.VisualBasic.DateAndTime
Partial Public Class Fusion


    ''' <summary>
    ''' IndexOf picks the outline; only 1030 and 1040 have one. PathOf receives the figures. xOf and
    ''' yOf are the top-left corner and wOf and hOf the size of the box the outline is fitted into.
    ''' There is no return value; the result is what was added to PathOf. A zero width or height
    ''' does not throw: every coordinate on that axis collapses onto the corner.
    ''' </summary>
    Public Sub SH1350( _
    ByVal IndexOf As Integer,
    ByVal PathOf As Drawing2D.GraphicsPath, _
    xOf As Single, _
    yOf As Single, _
    wOf As Single, _
    hOf As Single)
        ' Any exception raised while building the outline is caught and discarded. PathOf keeps
        ' whatever was added before the failure, and the caller gets no signal.
        Try

            ' Starting a fresh figure keeps the new outline from joining onto the last point of
            ' whatever PathOf already held.
            PathOf.StartFigure()

            Dim Pos As Integer = 0
            ' CType from Single to Int32 rounds to the nearest integer, with ties to even, rather
            ' than truncating, so xOf = 10.5 gives 10 and 11.5 gives 12. Values outside the Int32
            ' range throw an OverflowException, which the Catch swallows. Only the fallback branch
            ' uses Rect.
            Dim Rect As New Rectangle( _
            CType(xOf, Int32), _
            CType(yOf, Int32), _
            CType(wOf, Int32), _
            CType(hOf, Int32))

            ' Code 1030 yields an open spline whose last point repeats its first. Code 1040 yields
            ' a closed spline. Any other value falls through to the crossed-rectangle placeholder.
            Select Case IndexOf
                ' Every coordinate below is the box width or height divided by a fixed divisor. A
                ' divisor near 1 puts the point near the right or bottom edge, and a large divisor
                ' puts it near the left or top edge. All divisors in this branch exceed 1 (the
                ' smallest are 1.009 for width and 1.002 for height), so for a positive width and
                ' height every point lies strictly inside the box.
                Case 1030
                    'FrontBody_L
                    Dim p12c As Single = wOf / 1.81
                    ' Worked example with wOf = 200 and hOf = 300: p12c = 200 / 1.81 ≈ 110.50 and
                    ' p13c = 300 / 1.006 ≈ 298.21. The first point therefore sits a little past
                    ' the horizontal middle and almost on the bottom edge.
                    Dim p13c As Single = hOf / 1.006
                    Dim p103c As Single = wOf / 2.218
                    Dim p104c As Single = hOf / 1.002
                    Dim p364c As Single = wOf / 2.248
                    Dim p365c As Single = hOf / 1.227
                    Dim p592c As Single = wOf / 2.838
                    Dim p593c As Single = hOf / 1.172
                    Dim p739c As Single = wOf / 4.187
                    Dim p740c As Single = hOf / 1.143
                    Dim p756c As Single = wOf / 5.317
                    Dim p757c As Single = hOf / 1.141
                    Dim p804c As Single = wOf / 3.85
                    Dim p805c As Single = hOf / 1.172
                    Dim p816c As Single = wOf / 3.526
                    Dim p817c As Single = hOf / 1.208
                    Dim p835c As Single = wOf / 4.718
                    Dim p836c As Single = hOf / 1.181
                    Dim p9c As Single = wOf / 7.444
                    Dim p10c As Single = hOf / 1.172
                    ' A divisor of 111.6 keeps this x offset close to the left edge: for wOf = 200
                    ' it is about 1.79 pixels in.
                    Dim p11c As Single = wOf / 111.6
                    Dim p332c As Single = hOf / 1.175
                    Dim p14c As Single = wOf / 7.976
                    Dim p15c As Single = hOf / 1.247
                    Dim p366c As Single = wOf / 4.527
                    Dim p367c As Single = hOf / 1.343
                    Dim p590c As Single = wOf / 3.252
                    Dim p591c As Single = hOf / 1.493
                    Dim p80c As Single = wOf / 2.791
                    Dim p81c As Single = hOf / 1.634
                    Dim p96c As Single = wOf / 3.764
                    Dim p97c As Single = hOf / 1.579
                    Dim p400c As Single = wOf / 6.203
                    Dim p401c As Single = hOf / 1.563
                    Dim p495c As Single = wOf / 8.815
                    Dim p496c As Single = hOf / 1.568
                    Dim p645c As Single = wOf / 4.466
                    Dim p646c As Single = hOf / 1.75
                    Dim p18c As Single = wOf / 3.16
                    Dim p19c As Single = hOf / 2.012
                    Dim p88c As Single = wOf / 2.427
                    Dim p89c As Single = hOf / 2.535
                    Dim p302c As Single = wOf / 3.045
                    Dim p303c As Single = hOf / 2.38
                    Dim p806c As Single = wOf / 3.85
                    Dim p807c As Single = hOf / 2.333
                    Dim p724c As Single = wOf / 4.785
                    Dim p725c As Single = hOf / 2.345
                    Dim p810c As Single = wOf / 3.418
                    Dim p811c As Single = hOf / 2.68
                    Dim p848c As Single = wOf / 2.68
                    Dim p849c As Single = hOf / 3.35
                    Dim p384c As Single = wOf / 2.175
                    Dim p385c As Single = hOf / 5.517
                    Dim p406c As Single = wOf / 2.518
                    Dim p407c As Single = hOf / 4.989
                    Dim p462c As Single = wOf / 3.221
                    Dim p463c As Single = hOf / 4.785
                    Dim p500c As Single = wOf / 2.596
                    Dim p501c As Single = hOf / 6.7
                    Dim p540c As Single = wOf / 2.263
                    Dim p541c As Single = hOf / 11.43
                    Dim p582c As Single = wOf / 1.994
                    ' A divisor of 156.3 puts this y offset just below the top edge: for hOf = 300
                    ' it is about 1.92 pixels down.
                    Dim p583c As Single = hOf / 156.3
                    Dim p26c As Single = wOf / 1.791
                    Dim p27c As Single = hOf / 11.72
                    Dim p34c As Single = wOf / 1.587
                    Dim p35c As Single = hOf / 6.171
                    Dim p44c As Single = wOf / 1.437
                    Dim p45c As Single = hOf / 4.835
                    Dim p64c As Single = wOf / 1.558
                    Dim p65c As Single = hOf / 4.885
                    Dim p116c As Single = wOf / 1.84
                    Dim p117c As Single = hOf / 5.517
                    Dim p136c As Single = wOf / 1.683
                    Dim p137c As Single = hOf / 4.043
                    Dim p172c As Single = wOf / 1.522
                    Dim p173c As Single = hOf / 2.987
                    Dim p232c As Single = wOf / 1.401
                    Dim p233c As Single = hOf / 2.62
                    Dim p304c As Single = wOf / 1.264
                    Dim p305c As Single = hOf / 2.356
                    Dim p380c As Single = wOf / 1.407
                    Dim p381c As Single = hOf / 2.345
                    Dim p414c As Single = wOf / 1.675
                    Dim p415c As Single = hOf / 2.521
                    Dim p430c As Single = wOf / 1.602
                    Dim p431c As Single = hOf / 2.212
                    Dim p472c As Single = wOf / 1.462
                    Dim p473c As Single = hOf / 1.906
                    Dim p528c As Single = wOf / 1.288
                    Dim p529c As Single = hOf / 1.699
                    Dim p562c As Single = wOf / 1.127
                    Dim p563c As Single = hOf / 1.568
                    Dim p610c As Single = wOf / 1.245
                    Dim p611c As Single = hOf / 1.563
                    Dim p652c As Single = wOf / 1.475
                    Dim p653c As Single = hOf / 1.611
                    Dim p676c As Single = wOf / 1.558
                    Dim p677c As Single = hOf / 1.634
                    Dim p712c As Single = wOf / 1.419
                    Dim p713c As Single = hOf / 1.474
                    Dim p750c As Single = wOf / 1.273
                    Dim p751c As Single = hOf / 1.34
                    Dim p768c As Single = wOf / 1.131
                    Dim p769c As Single = hOf / 1.24
                    ' The divisor 1.009 makes this the rightmost x offset of the outline: for wOf
                    ' = 200 it is about 198.2, under two pixels inside the right edge.
                    Dim p802c As Single = wOf / 1.009
                    Dim p803c As Single = hOf / 1.175
                    ' p836c_ is a width fraction and a separate variable from p836c above, which
                    ' is a height fraction used as the y of points(8). The trailing underscore is
                    ' all that tells them apart, so edits must keep the two names distinct.
                    Dim p836c_ As Single = wOf / 1.131
                    Dim p837c As Single = hOf / 1.172
                    Dim p845c As Single = wOf / 1.254
                    Dim p846c As Single = hOf / 1.184
                    Dim p878c As Single = wOf / 1.372
                    Dim p879c As Single = hOf / 1.221
                    Dim p908c As Single = wOf / 1.329
                    Dim p909c As Single = hOf / 1.184
                    Dim p931c As Single = wOf / 1.227
                    Dim p932c As Single = hOf / 1.152
                    Dim p952c As Single = wOf / 1.367
                    Dim p953c As Single = hOf / 1.152
                    Dim p970c As Single = wOf / 1.565
                    Dim p971c As Single = hOf / 1.178
                    Dim p987c As Single = wOf / 1.801
                    Dim p988c As Single = hOf / 1.224
                    Dim p1003c As Single = wOf / 1.81
                    Dim p1004c As Single = hOf / 1.004

                    ' VB array bounds are inclusive, so this declares 63 points, indexed 0 through
                    ' 62.
                    Dim points(62) As Point
                    ' Point takes integer coordinates, so each Single sum is implicitly converted
                    ' and rounded to a whole pixel. With xOf = 10, yOf = 20, wOf = 200 and hOf =
                    ' 300, x is 10 + 110.50 = 120.50, which rounds to 120 (a tie goes to even),
                    ' and y is 20 + 298.21, which rounds to 318.
                    points(0) = New Point(xOf + p12c, yOf + p13c)
                    points(1) = New Point(xOf + p103c, yOf + p104c)
                    points(2) = New Point(xOf + p364c, yOf + p365c)
                    points(3) = New Point(xOf + p592c, yOf + p593c)
                    points(4) = New Point(xOf + p739c, yOf + p740c)
                    points(5) = New Point(xOf + p756c, yOf + p757c)
                    points(6) = New Point(xOf + p804c, yOf + p805c)
                    points(7) = New Point(xOf + p816c, yOf + p817c)
                    ' The y here comes from p836c, a height fraction, not from the width fraction
                    ' p836c_ used for points(54).
                    points(8) = New Point(xOf + p835c, yOf + p836c)
                    points(9) = New Point(xOf + p9c, yOf + p10c)
                    points(10) = New Point(xOf + p11c, yOf + p332c)
                    points(11) = New Point(xOf + p14c, yOf + p15c)
                    points(12) = New Point(xOf + p366c, yOf + p367c)
                    points(13) = New Point(xOf + p590c, yOf + p591c)
                    points(14) = New Point(xOf + p80c, yOf + p81c)
                    points(15) = New Point(xOf + p96c, yOf + p97c)
                    points(16) = New Point(xOf + p400c, yOf + p401c)
                    points(17) = New Point(xOf + p495c, yOf + p496c)
                    points(18) = New Point(xOf + p645c, yOf + p646c)
                    points(19) = New Point(xOf + p18c, yOf + p19c)
                    points(20) = New Point(xOf + p88c, yOf + p89c)
                    points(21) = New Point(xOf + p302c, yOf + p303c)
                    points(22) = New Point(xOf + p806c, yOf + p807c)
                    points(23) = New Point(xOf + p724c, yOf + p725c)
                    points(24) = New Point(xOf + p810c, yOf + p811c)
                    points(25) = New Point(xOf + p848c, yOf + p849c)
                    points(26) = New Point(xOf + p384c, yOf + p385c)
                    points(27) = New Point(xOf + p406c, yOf + p407c)
                    points(28) = New Point(xOf + p462c, yOf + p463c)
                    points(29) = New Point(xOf + p500c, yOf + p501c)
                    points(30) = New Point(xOf + p540c, yOf + p541c)
                    points(31) = New Point(xOf + p582c, yOf + p583c)
                    points(32) = New Point(xOf + p26c, yOf + p27c)
                    points(33) = New Point(xOf + p34c, yOf + p35c)
                    points(34) = New Point(xOf + p44c, yOf + p45c)
                    points(35) = New Point(xOf + p64c, yOf + p65c)
                    points(36) = New Point(xOf + p116c, yOf + p117c)
                    points(37) = New Point(xOf + p136c, yOf + p137c)
                    points(38) = New Point(xOf + p172c, yOf + p173c)
                    points(39) = New Point(xOf + p232c, yOf + p233c)
                    points(40) = New Point(xOf + p304c, yOf + p305c)
                    points(41) = New Point(xOf + p380c, yOf + p381c)
                    points(42) = New Point(xOf + p414c, yOf + p415c)
                    points(43) = New Point(xOf + p430c, yOf + p431c)
                    points(44) = New Point(xOf + p472c, yOf + p473c)
                    points(45) = New Point(xOf + p528c, yOf + p529c)
                    points(46) = New Point(xOf + p562c, yOf + p563c)
                    points(47) = New Point(xOf + p610c, yOf + p611c)
                    points(48) = New Point(xOf + p652c, yOf + p653c)
                    points(49) = New Point(xOf + p676c, yOf + p677c)
                    points(50) = New Point(xOf + p712c, yOf + p713c)
                    points(51) = New Point(xOf + p750c, yOf + p751c)
                    points(52) = New Point(xOf + p768c, yOf + p769c)
                    points(53) = New Point(xOf + p802c, yOf + p803c)
                    ' This is where the width fraction p836c_ is used. For wOf = 200 it gives an x
                    ' offset of about 176.8.
                    points(54) = New Point(xOf + p836c_, yOf + p837c)
                    points(55) = New Point(xOf + p845c, yOf + p846c)
                    points(56) = New Point(xOf + p878c, yOf + p879c)
                    points(57) = New Point(xOf + p908c, yOf + p909c)
                    points(58) = New Point(xOf + p931c, yOf + p932c)
                    points(59) = New Point(xOf + p952c, yOf + p953c)
                    points(60) = New Point(xOf + p970c, yOf + p971c)
                    points(61) = New Point(xOf + p987c, yOf + p988c)
                    ' Repeating the first point makes the open spline end exactly where it began,
                    ' so the outline meets itself without relying on the later figure close.
                    points(62) = New Point(xOf + p12c, yOf + p13c)
                    ' AddCurve fits an open cardinal spline with the default tension that passes
                    ' through every point in order. Because the ends are not joined by the spline,
                    ' the meeting point at points(0) and points(62) can form a corner rather than
                    ' a smooth turn.
                    PathOf.AddCurve(points)

                ' Code 1040 builds 60 points and passes them to AddClosedCurve. That call joins
                ' the last point back to the first smoothly, so no point is repeated here.
                Case 1040

                    'Leaf_L
                    Dim p374c As Single = wOf / 2.021
                    ' Same scheme as the previous branch: each value is the box height or width
                    ' divided by a fixed divisor, added later to yOf or xOf. With hOf = 300 this
                    ' one is 300 / 1.005 ≈ 298.5, almost on the bottom edge.
                    Dim p375c As Single = hOf / 1.005
                    Dim p426c As Single = wOf / 2.285
                    Dim p427c As Single = hOf / 1.169
                    Dim p457c As Single = wOf / 2.157
                    Dim p458c As Single = hOf / 1.5
                    Dim p493c As Single = wOf / 2.43
                    Dim p494c As Single = hOf / 1.2
                    Dim p551c As Single = wOf / 3.49
                    Dim p552c As Single = hOf / 1.056
                    Dim p588c As Single = wOf / 3.2
                    Dim p589c As Single = hOf / 1.282
                    Dim p636c As Single = wOf / 2.526
                    Dim p637c As Single = hOf / 1.576
                    Dim p678c As Single = wOf / 3.49
                    Dim p679c As Single = hOf / 1.319
                    Dim p13c As Single = wOf / 8
                    Dim p14c As Single = hOf / 1.215
                    Dim p180c As Single = wOf / 5.052
                    Dim p181c As Single = hOf / 1.453
                    Dim p236c As Single = wOf / 2.865
                    Dim p237c As Single = hOf / 1.706
                    Dim p280c As Single = wOf / 5.485
                    Dim p281c As Single = hOf / 1.524
                    Dim p414c_ As Single = wOf / 38.4
                    Dim p415c As Single = hOf / 1.537
                    Dim p472c_ As Single = wOf / 7.111
                    Dim p473c As Single = hOf / 1.805
                    Dim p530c As Single = wOf / 3.096
                    Dim p531c As Single = hOf / 1.957
                    Dim p600c As Single = wOf / 8.347
                    Dim p601c As Single = hOf / 1.957
                    ' A zero offset puts points(16) exactly on the left edge. Every other divisor
                    ' in this branch exceeds 1, so that point is the only one on the box boundary;
                    ' all the others lie inside it.
                    Dim p39c As Single = 0
                    Dim p40c As Single = hOf / 2.296
                    Dim p88c_ As Single = wOf / 7.111
                    Dim p89c As Single = hOf / 2.48
                    Dim p128c As Single = wOf / 3
                    Dim p129c As Single = hOf / 2.268
                    Dim p168c As Single = wOf / 7.111
                    Dim p169c As Single = hOf / 2.861
                    Dim p276c As Single = wOf / 14.76
                    Dim p277c As Single = hOf / 4.133
                    Dim p323c As Single = wOf / 4.465
                    Dim p324c As Single = hOf / 3.72
                    Dim p396c As Single = wOf / 2.742
                    Dim p397c As Single = hOf / 2.695
                    Dim p442c As Single = wOf / 4.173
                    Dim p443c As Single = hOf / 4.325
                    Dim p488c As Single = wOf / 4.923
                    Dim p489c As Single = hOf / 10.94
                    Dim p36c As Single = wOf / 3
                    Dim p37c As Single = hOf / 6.2
                    Dim p96c_ As Single = wOf / 2.341
                    Dim p97c As Single = hOf / 3
                    Dim p150c As Single = wOf / 2.742
                    Dim p151c As Single = hOf / 8.086
                    Dim p170c As Single = wOf / 2.526
                    ' A divisor of 186 puts this point almost on the top edge: for hOf = 300 the
                    ' offset is about 1.6 pixels. p261c uses the same divisor, so points(28) and
                    ' points(32) share this height.
                    Dim p171c As Single = hOf / 186
                    Dim p184c As Single = wOf / 2.109
                    Dim p185c As Single = hOf / 9.789
                    Dim p202c As Single = wOf / 2.021
                    Dim p203c As Single = hOf / 3.152
                    Dim p222c As Single = wOf / 1.939
                    Dim p223c As Single = hOf / 8.857
                    Dim p260c As Single = wOf / 1.669
                    Dim p261c As Single = hOf / 186
                    ' p276c_ and p277c_ are separate variables from p276c and p277c declared
                    ' above, which hold different fractions. Names ending in an underscore in this
                    ' block each stand apart from any same-named plain variable.
                    Dim p276c_ As Single = wOf / 1.6
                    Dim p277c_ As Single = hOf / 7.44
                    Dim p296c As Single = wOf / 1.745
                    Dim p297c As Single = hOf / 3.1
                    Dim p330c As Single = wOf / 1.488
                    Dim p331c As Single = hOf / 6.413
                    Dim p388c As Single = wOf / 1.263
                    Dim p389c As Single = hOf / 10.94
                    Dim p430c_ As Single = wOf / 1.324
                    Dim p431c_ As Single = hOf / 4.325
                    Dim p486c As Single = wOf / 1.6
                    Dim p487c As Single = hOf / 2.657
                    Dim p538c As Single = wOf / 1.271
                    Dim p539c As Single = hOf / 3.795
                    Dim p574c As Single = wOf / 1.078
                    Dim p575c As Single = hOf / 4.043
                    Dim p608c As Single = wOf / 1.185
                    Dim p609c As Single = hOf / 2.818
                    Dim p642c As Single = wOf / 1.511
                    Dim p643c As Single = hOf / 2.268
                    Dim p690c As Single = wOf / 1.2
                    Dim p691c As Single = hOf / 2.513
                    ' The divisor 1.005 makes this the rightmost x offset of this outline: for wOf
                    ' = 200 it is about 199.0.
                    Dim p724c_ As Single = wOf / 1.005
                    Dim p725c_ As Single = hOf / 2.268
                    Dim p745c As Single = wOf / 1.163
                    Dim p746c As Single = hOf / 1.957
                    Dim p794c As Single = wOf / 1.488
                    Dim p795c As Single = hOf / 1.957
                    Dim p818c As Single = wOf / 1.17
                    Dim p819c As Single = hOf / 1.805
                    Dim p854c As Single = wOf / 1.032
                    Dim p855c As Single = hOf / 1.537
                    Dim p886c As Single = wOf / 1.222
                    Dim p887c As Single = hOf / 1.524
                    Dim p898c As Single = wOf / 1.548
                    Dim p899c As Single = hOf / 1.706
                    Dim p938c As Single = wOf / 1.246
                    Dim p939c As Single = hOf / 1.43
                    Dim p955c As Single = wOf / 1.149
                    Dim p956c As Single = hOf / 1.207
                    Dim p978c As Single = wOf / 1.371
                    Dim p979c As Single = hOf / 1.291
                    Dim p994c As Single = wOf / 1.669
                    Dim p995c As Single = hOf / 1.576
                    Dim p1003c_ As Single = wOf / 1.465
                    Dim p1004c_ As Single = hOf / 1.282
                    Dim p1020c As Single = wOf / 1.411
                    Dim p1021c As Single = hOf / 1.062
                    Dim p1032c As Single = wOf / 1.699
                    Dim p1033c As Single = hOf / 1.2
                    Dim p1043c As Single = wOf / 1.882
                    Dim p1044c As Single = hOf / 1.5
                    Dim p1047c As Single = wOf / 1.794
                    Dim p1048c As Single = hOf / 1.162


                    ' Inclusive VB bounds give 60 points, indexed 0 through 59, and the last point
                    ' differs from the first.
                    Dim points(59) As Point
                    points(0) = New Point(xOf + p374c, yOf + p375c)
                    points(1) = New Point(xOf + p426c, yOf + p427c)
                    points(2) = New Point(xOf + p457c, yOf + p458c)
                    points(3) = New Point(xOf + p493c, yOf + p494c)
                    points(4) = New Point(xOf + p551c, yOf + p552c)
                    points(5) = New Point(xOf + p588c, yOf + p589c)
                    points(6) = New Point(xOf + p636c, yOf + p637c)
                    points(7) = New Point(xOf + p678c, yOf + p679c)
                    points(8) = New Point(xOf + p13c, yOf + p14c)
                    points(9) = New Point(xOf + p180c, yOf + p181c)
                    points(10) = New Point(xOf + p236c, yOf + p237c)
                    points(11) = New Point(xOf + p280c, yOf + p281c)
                    points(12) = New Point(xOf + p414c_, yOf + p415c)
                    points(13) = New Point(xOf + p472c_, yOf + p473c)
                    points(14) = New Point(xOf + p530c, yOf + p531c)
                    points(15) = New Point(xOf + p600c, yOf + p601c)
                    ' Worked example with xOf = 10, yOf = 20 and hOf = 300: this point is (10 + 0,
                    ' 20 + 300 / 2.296), which is (10, 150.66) before rounding and (10, 151) as a
                    ' Point.
                    points(16) = New Point(xOf + p39c, yOf + p40c)
                    points(17) = New Point(xOf + p88c_, yOf + p89c)
                    points(18) = New Point(xOf + p128c, yOf + p129c)
                    points(19) = New Point(xOf + p168c, yOf + p169c)
                    points(20) = New Point(xOf + p276c, yOf + p277c)
                    points(21) = New Point(xOf + p323c, yOf + p324c)
                    points(22) = New Point(xOf + p396c, yOf + p397c)
                    points(23) = New Point(xOf + p442c, yOf + p443c)
                    points(24) = New Point(xOf + p488c, yOf + p489c)
                    points(25) = New Point(xOf + p36c, yOf + p37c)
                    points(26) = New Point(xOf + p96c_, yOf + p97c)
                    points(27) = New Point(xOf + p150c, yOf + p151c)
                    points(28) = New Point(xOf + p170c, yOf + p171c)
                    points(29) = New Point(xOf + p184c, yOf + p185c)
                    points(30) = New Point(xOf + p202c, yOf + p203c)
                    points(31) = New Point(xOf + p222c, yOf + p223c)
                    points(32) = New Point(xOf + p260c, yOf + p261c)
                    points(33) = New Point(xOf + p276c_, yOf + p277c_)
                    points(34) = New Point(xOf + p296c, yOf + p297c)
                    points(35) = New Point(xOf + p330c, yOf + p331c)
                    points(36) = New Point(xOf + p388c, yOf + p389c)
                    points(37) = New Point(xOf + p430c_, yOf + p431c_)
                    points(38) = New Point(xOf + p486c, yOf + p487c)
                    points(39) = New Point(xOf + p538c, yOf + p539c)
                    points(40) = New Point(xOf + p574c, yOf + p575c)
                    points(41) = New Point(xOf + p608c, yOf + p609c)
                    points(42) = New Point(xOf + p642c, yOf + p643c)
                    points(43) = New Point(xOf + p690c, yOf + p691c)
                    points(44) = New Point(xOf + p724c_, yOf + p725c_)
                    points(45) = New Point(xOf + p745c, yOf + p746c)
                    points(46) = New Point(xOf + p794c, yOf + p795c)
                    points(47) = New Point(xOf + p818c, yOf + p819c)
                    points(48) = New Point(xOf + p854c, yOf + p855c)
                    points(49) = New Point(xOf + p886c, yOf + p887c)
                    points(50) = New Point(xOf + p898c, yOf + p899c)
                    points(51) = New Point(xOf + p938c, yOf + p939c)
                    points(52) = New Point(xOf + p955c, yOf + p956c)
                    points(53) = New Point(xOf + p978c, yOf + p979c)
                    points(54) = New Point(xOf + p994c, yOf + p995c)
                    points(55) = New Point(xOf + p1003c_, yOf + p1004c_)
                    points(56) = New Point(xOf + p1020c, yOf + p1021c)
                    points(57) = New Point(xOf + p1032c, yOf + p1033c)
                    points(58) = New Point(xOf + p1043c, yOf + p1044c)
                    points(59) = New Point(xOf + p1047c, yOf + p1048c)
                    ' The closed cardinal spline curves from points(59) back into points(0)
                    ' instead of leaving a corner there. The result is already a closed figure
                    ' before the CloseAllFigures call.
                    PathOf.AddClosedCurve(points)
                ' Any code other than 1030 or 1040, including 0 and negative values, lands here
                ' and draws a placeholder marker from the unrounded box values.
                Case Else
                    ' This is the first diagonal, from the top-left corner to the bottom-right
                    ' corner.
                    PathOf.AddLine(xOf, yOf, xOf + wOf, yOf + hOf)
                    ' AddLine appends to the current figure, so GraphicsPath also connects the end
                    ' of the previous line at the bottom-right to this line's start at the
                    ' bottom-left. The figure therefore traces diagonal, bottom edge, then the
                    ' opposite diagonal up to the top-right corner.
                    PathOf.AddLine(xOf, yOf + hOf, xOf + wOf, yOf)
                    ' The rectangle is added as its own closed figure, using the rounded integer
                    ' box from Rect rather than the Single values the diagonals use.
                    PathOf.AddRectangle(Rect)
            End Select


            ' This closes every open figure in PathOf, not only the one just added. For the
            ' placeholder, it draws a segment from the top-right corner back to the top-left,
            ' completing the top edge. For code 1030, the closing segment has zero length because
            ' the spline already ends at its start.
            PathOf.CloseAllFigures()
        Catch ex As Exception
        End Try

    End Sub

End Class
