' Loads one stored drawing object into the editor so its settings can be viewed and changed. The
' object is a record in Guardian.ObjectBase, a single string of "|"-separated fields, and some
' fields are themselves comma lists. CurrentGet splits this record and copies it field by field
' into form variables, pens and controls. Object type code field 2 decides which type-specific
' fields are read. The method ends by refreshing the smooth, shadow and reflection menus and then
' the graphics. SettingsWorking stays True for the whole load, so a second call made meanwhile
' exits at once.
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    Private Sub CurrentGet(IndexOf As Integer)
        ' Any statement that fails, such as reading an index past the end of a short record or
        ' converting a non-numeric field, is skipped and the next line runs, so SettingsWorking is
        ' still reset at the end.
        On Error Resume Next
        If frmLoad.Visible = True Then Exit Sub
        If TmTech.Enabled = True Then Exit Sub
        ' SettingsWorking works as a re-entrancy flag: a call that arrives while a load is in
        ' progress returns, and otherwise the flag is claimed here and released only on the last
        ' line.
        Select Case SettingsWorking
            Case True
                Exit Sub
            Case False
                SettingsWorking = True
        End Select
        ' Field positions are fixed: index n is the text between the nth and (n+1)th "|". Fields
        ' 57, 58, 61, 63, 67 and 69 are not read here.
        Dim LoadData() As String = Split(Guardian.ObjectBase(IndexOf), "|")
        DrawCode = LoadData(1)
        LOSA.Text = LoadData(3)
        LOSB.Text = LoadData(4)
        LOSC.Text = LoadData(6)
        LOSD.Text = LoadData(7)
        CalculatePixel()
        FlowStyle = LoadData(9)
        LABV.Text = FlowStyle
        ' Field 10 holds seven comma values: FigureOf followed by FigureValueA through
        ' FigureValueF.
        Dim FigureData() As String = Split(LoadData(10), ",")
        FigureOf = FigureData(0)
        FigureValueA = FigureData(1)
        FigureValueB = FigureData(2)
        FigureValueC = FigureData(3)
        FigureValueD = FigureData(4)
        FigureValueE = FigureData(5)
        FigureValueF = FigureData(6)
        ' Type code "700" carries freehand data in fields 12 to 14, which is rebuilt into UShape1.
        ' Any other type resets the drawing state to zero.
        Select Case LoadData(2)
            Case "700"
                DrawingMouseString = LoadData(12)
                DrawingLockCode = LoadData(13)
                UShape1.FreehandArchitecture(LoadData(14), False)
            Case Else
                DrawingMouseString = "0"
                DrawingLockCode = 0
                DrawingDrawCode = 0
                DrawingDrawClose = 0
        End Select
        CalculateCode = LoadData(15)
        CheckBoxCode = LoadData(16)
        SurroundShadows = LoadData(19)
        VisibleInPrint = LoadData(20)
        ' The mapping is inverted: a stored 0 checks CHVP and a stored 1 clears it. Any other
        ' value leaves the box unchanged.
        Select Case VisibleInPrint
            Case 0
                CHVP.Checked = True
            Case 1
                CHVP.Checked = False
        End Select
        InsertOf = LoadData(32)
        CHIT.Checked = InsertOf
        RotateObject = LoadData(11)
        ' The rotation is stored offset by 180, so the label shows the signed angle. For example,
        ' a stored 270 shows as 90 and a stored 180 shows as 0. Text rotation in field 24 uses the
        ' same offset.
        LAOR.Text = LoadData(11) - 180
        RotateObject = LoadData(11)
        LATR.Text = LoadData(24) - 180
        TextRotateOf = LoadData(24)
        HideObject = LoadData(42)
        Select Case HideObject
            Case 0
                HideObjectNotTextToolStripMenuItem.Checked = False
            Case 1
                HideObjectNotTextToolStripMenuItem.Checked = True
        End Select
        CustomShapeName = LoadData(43)
        CloneString = LoadData(44)
        ' The fourteen pens come from fields 45 to 56 plus 59 and 60. Each field is converted by
        ' Guardian.ToColor.
        aColor = Guardian.ToColor(LoadData(45))
        bColor = Guardian.ToColor(LoadData(46))
        cColor = Guardian.ToColor(LoadData(47))
        dColor = Guardian.ToColor(LoadData(48))
        eColor = Guardian.ToColor(LoadData(49))
        fColor = Guardian.ToColor(LoadData(50))
        gColor = Guardian.ToColor(LoadData(51))
        hColor = Guardian.ToColor(LoadData(52))
        iColor = Guardian.ToColor(LoadData(53))
        jColor = Guardian.ToColor(LoadData(54))
        kColor = Guardian.ToColor(LoadData(55))
        lColor = Guardian.ToColor(LoadData(56))
        mColor = Guardian.ToColor(LoadData(59))
        nColor = Guardian.ToColor(LoadData(60))
        ' With dynamic opacity on, each pen is rebuilt with its RGB and width unchanged but its
        ' alpha taken from LCOA.Text. LCOA is only overwritten further down, so the alpha used is
        ' whatever the box held before this object loaded.
        Select Case DynamicOpacityToolStripMenuItem.Checked
            Case True
                aColor = New Pen(Color.FromArgb(LCOA.Text, aColor.Color.R, aColor.Color.G, aColor.Color.B), aColor.Width)
                bColor = New Pen(Color.FromArgb(LCOA.Text, bColor.Color.R, bColor.Color.G, bColor.Color.B), bColor.Width)
                cColor = New Pen(Color.FromArgb(LCOA.Text, cColor.Color.R, cColor.Color.G, cColor.Color.B), cColor.Width)
                dColor = New Pen(Color.FromArgb(LCOA.Text, dColor.Color.R, dColor.Color.G, dColor.Color.B), dColor.Width)
                eColor = New Pen(Color.FromArgb(LCOA.Text, eColor.Color.R, eColor.Color.G, eColor.Color.B), eColor.Width)
                fColor = New Pen(Color.FromArgb(LCOA.Text, fColor.Color.R, fColor.Color.G, fColor.Color.B), fColor.Width)
                gColor = New Pen(Color.FromArgb(LCOA.Text, gColor.Color.R, gColor.Color.G, gColor.Color.B), gColor.Width)
                hColor = New Pen(Color.FromArgb(LCOA.Text, hColor.Color.R, hColor.Color.G, hColor.Color.B), hColor.Width)
                iColor = New Pen(Color.FromArgb(LCOA.Text, iColor.Color.R, iColor.Color.G, iColor.Color.B), iColor.Width)
                jColor = New Pen(Color.FromArgb(LCOA.Text, jColor.Color.R, jColor.Color.G, jColor.Color.B), jColor.Width)
                kColor = New Pen(Color.FromArgb(LCOA.Text, kColor.Color.R, kColor.Color.G, kColor.Color.B), kColor.Width)
                lColor = New Pen(Color.FromArgb(LCOA.Text, lColor.Color.R, lColor.Color.G, lColor.Color.B), lColor.Width)
                mColor = New Pen(Color.FromArgb(LCOA.Text, mColor.Color.R, mColor.Color.G, mColor.Color.B), mColor.Width)
                nColor = New Pen(Color.FromArgb(LCOA.Text, nColor.Color.R, nColor.Color.G, nColor.Color.B), nColor.Width)
        End Select
        PCOA.BackColor = aColor.Color
        PCOB.BackColor = bColor.Color
        PCOC.BackColor = cColor.Color
        PCOD.BackColor = dColor.Color
        PCOE.BackColor = eColor.Color
        PCOF.BackColor = fColor.Color
        PCOG.BackColor = gColor.Color
        PCOH.BackColor = hColor.Color
        PCOI.BackColor = iColor.Color
        PCOJ.BackColor = jColor.Color
        PCOK.BackColor = kColor.Color
        PCOL.BackColor = lColor.Color
        PCOM.BackColor = mColor.Color
        PCON.BackColor = nColor.Color
        ' This preset makes field 45 the fallback when ColorIndex is outside 0 to 13.
        FigureData = Split(LoadData(45), ",")
        ' ColorIndex picks which of the fourteen colour fields feeds the single colour editor. It
        ' follows the same field order as the pens above, so index 12 reads field 59 and index 13
        ' reads field 60.
        Select Case ColorIndex
            Case 0
                FigureData = Split(LoadData(45), ",")
            Case 1
                FigureData = Split(LoadData(46), ",")
            Case 2
                FigureData = Split(LoadData(47), ",")
            Case 3
                FigureData = Split(LoadData(48), ",")
            Case 4
                FigureData = Split(LoadData(49), ",")
            Case 5
                FigureData = Split(LoadData(50), ",")
            Case 6
                FigureData = Split(LoadData(51), ",")
            Case 7
                FigureData = Split(LoadData(52), ",")
            Case 8
                FigureData = Split(LoadData(53), ",")
            Case 9
                FigureData = Split(LoadData(54), ",")
            Case 10
                FigureData = Split(LoadData(55), ",")
            Case 11
                FigureData = Split(LoadData(56), ",")
            Case 12
                FigureData = Split(LoadData(59), ",")
            Case 13
                FigureData = Split(LoadData(60), ",")
        End Select
        ' A colour field is laid out as size, A, R, G, B. For example, "2,255,0,0,255" gives a
        ' pencil size of 2 and an opaque blue preview in PCOX.
        PencilSize = FigureData(0)
        LCOA.Text = FigureData(1)
        LCOR.Text = FigureData(2)
        LCOG.Text = FigureData(3)
        LCOB.Text = FigureData(4)
        PCOX.BackColor = Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text)
        ' Field 18 holds seventeen comma values of drawing style, read in this fixed order. Value
        ' 13 is applied at once through ObjectAlignment rather than stored.
        FigureData = Split(LoadData(18), ",")
        GradientStyle = FigureData(0)
        DashOfStyle = FigureData(1)
        EdgeStyle = FigureData(2)
        EdgeWidth = FigureData(3)
        FlattenStyle = FigureData(4)
        BlendStyle = FigureData(5)
        ShadowStyle = FigureData(6)
        ShadowWidth = FigureData(7)
        ShadowCode = FigureData(8)
        SigmaBellOf = FigureData(9)
        SmoothStyle = FigureData(10)
        SmoothCode = FigureData(11)
        SmoothBell = FigureData(12)
        ObjectAlignment(FigureData(13))
        GlowStyle = FigureData(14)
        GlowValue = FigureData(15)
        RotateStyle = FigureData(16)
        TXSW.Text = EdgeWidth
        TXTR.Text = ShadowWidth
        TXGB.Text = SigmaBellOf
        TXGS.Text = SmoothBell
        LCGL.Text = GlowValue
        LSFL.Text = FlattenStyle
        RotateStyleOf(RotateStyle, False)
        ControlBorderCode = LoadData(21)
        TextName = LoadData(25)
        TextName = Guardian.CheckFontName(TextName)
        TextCenterOf = LoadData(22)
        TextAlignOf = LoadData(23)
        TextStyle = LoadData(26)
        ' This font is built only to decode the numeric TextStyle into the four bold, italic,
        ' underline and strikeout flags. It is disposed straight away. It uses the raw name in
        ' field 25, not the checked TextName.
        Dim TextFont As New Font(LoadData(25), LoadData(27), TextStyle, GraphicsUnit.Point)
        TextBold = TextFont.Bold
        TextItalic = TextFont.Italic
        TextUnderline = TextFont.Underline
        TextStrikeout = TextFont.Strikeout
        TextFont.Dispose()
        TextSize = LoadData(27)
        TextString = LoadData(28)
        TextMethods = LoadData(29)
        TXXC.Text = LoadData(30)
        TXYC.Text = LoadData(31)
        TextArena = LoadData(33)
        TextAutoMeasure = LoadData(34)
        DynamicTextResizeToolStripMenuItem.Checked = TextAutoMeasure
        Select Case TextCenterOf
            Case 0
                CenterLabelTextToolStripMenuItem.Checked = False
            Case 1
                CenterLabelTextToolStripMenuItem.Checked = True
        End Select
        TextFillObject = LoadData(35)
        ' TextFillObject selects one of three text modes: 0 means neither mode, 1 fills the object
        ' with text, and 2 draws text on the path. Each mode has two menu items, and both are kept
        ' in the same state.
        Select Case TextFillObject
            Case 0
                FillObjectWithTextToolStripMenuItem.Checked = False
                FillObjectWithTextToolStripMenuItem1.Checked = False
                DrawTextOnPathToolStripMenuItem.Checked = False
                DrawTextOnPathToolStripMenuItem1.Checked = False
            Case 1
                DrawTextOnPathToolStripMenuItem.Checked = False
                DrawTextOnPathToolStripMenuItem1.Checked = False
                FillObjectWithTextToolStripMenuItem.Checked = True
                FillObjectWithTextToolStripMenuItem1.Checked = True
            Case 2
                FillObjectWithTextToolStripMenuItem.Checked = False
                FillObjectWithTextToolStripMenuItem1.Checked = False
                DrawTextOnPathToolStripMenuItem.Checked = True
                DrawTextOnPathToolStripMenuItem1.Checked = True
        End Select
        Select Case ControlBorderCode
            Case 0
                TextFormStyleToolStripMenuItem.Checked = False
            Case 1
                TextFormStyleToolStripMenuItem.Checked = True
        End Select
        ' Field 17 holds three comma values: text art rotation, distension and invert.
        FigureData = Split(LoadData(17), ",")
        TextArtRotate = FigureData(0)
        TextArtDistension = FigureData(1)
        TextInvert = FigureData(2)
        FillMode = LoadData(36)
        CHFM.Checked = FillMode
        CHLC.Checked = LoadData(37)
        LockObject = CHLC.Checked
        LinkObject = LoadData(38)
        CVIS.Checked = LoadData(39)
        VisibleOf = CVIS.Checked
        ' Field 40 holds five reflection values. The first three go to the LCRX, LCRY and LCRF
        ' boxes, and the last two are the reflection code and owner.
        FigureData = Split(LoadData(40), ",")
        LCRX.Text = FigureData(0)
        LCRY.Text = FigureData(1)
        LCRF.Text = FigureData(2)
        ReflectionCode = FigureData(3)
        ReflectionOwn = FigureData(4)
        ' Shear is stored offset by 100, so a stored 100 displays as 0 and a stored 130 displays
        ' as 30.
        FigureData = Split(LoadData(41), ",")
        ShearValueX = FigureData(0)
        ShearValueY = FigureData(1)
        LSEA.Text = FigureData(0) - 100
        LSEB.Text = FigureData(1) - 100
        HatchBrushCode = LoadData(62)
        Guardian.TextureSetColorSettings(LoadData(64))
        TextureObject = LoadData(65)
        TextureCode = LoadData(66)
        CalendarSettings = LoadData(68)
        ' Only type "8000" carries image data in field 70. Other types store "0" as their image.
        Select Case LoadData(2)
            Case "8000"
                ImageObject = LoadData(70)
            Case Else
                ImageObject = "0"
        End Select
        ' Types "9000" and "9001" pass the whole unsplit record to Guardian.FormControlsHandle.
        Select Case LoadData(2)
            Case "9000", "9001"
                Guardian.FormControlsHandle(Guardian.ObjectBase(IndexOf), False)
        End Select
        ' These refreshes run only after every field is loaded, so the menus and the redraw see
        ' the complete object state rather than a partial one.
        ChangeSmoothMenu(SmoothCode)
        ShadowStyleUpdate(ShadowCode)
        ChangeReflectionMenu(ReflectionCode)
        GraphicsUpdate()
        ' Releasing the flag last means that any code checking SettingsWorking while controls were
        ' being set above treats the load as still in progress.
        SettingsWorking = False
    End Sub

End Class
