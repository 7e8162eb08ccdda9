' Handles drops onto the drawing surface pDRAW and runs the one-shot timers that redraw it
' afterwards. A dropped bitmap or file is written to a fixed temp file and handed to GuideImage.
' Any other drop either applies the current pens to every object under the drop point or, while
' UShape1 is composing a shape, creates a 50-pixel shape around that point and sets it up by
' StateOf. Each drop ends by setting StateOf to 0 and arming TmTech for 50 ms. That tick refreshes
' the selection snapshot in CompareIndex and CompareSettings, repaints the view and starts
' TmThumbnail and TmEnabled.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.IO
Imports System.Resources
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "Variables"

#End Region

#Region "Controls"

    ''' <summary>
    ''' One-shot timer: its Tick handler below only switches it off again.
    ''' </summary>
    Public WithEvents TmUndo As System.Windows.Forms.Timer
    ''' <summary>
    ''' TmTech_Tick starts this at 200 ms whenever it is not already running.
    ''' </summary>
    Public WithEvents TmEnabled As System.Windows.Forms.Timer

#End Region

#Region "Functions"

    ''' <summary>
    ''' Returns "width|height" for the text in the given font, each truncated toward zero. For
    ''' example, a measured 57.8 x 13.2 gives "57|13", and Nothing is measured as "". The 10x10
    ''' bitmap only supplies a Graphics to measure with and does not limit the measured size.
    ''' </summary>
    Private Function GraphicsTextMeasure(ByVal TextString As String, ByVal TextName As String,
                                         ByVal TextSize As Single, ByVal TextStyle As FontStyle)
        On Error Resume Next
        Dim GraphicTextMeasureBitmap As New Bitmap(10, 10)
        Dim GraphicTextMeasureGraphics As Graphics = Graphics.FromImage(GraphicTextMeasureBitmap)
        Dim GraphicTextMeasureFont As New Font(TextName, TextSize, TextStyle, GraphicsUnit.Point)
        With GraphicTextMeasureGraphics
            Dim GraphicTextStringChk As String
            GraphicTextStringChk = TextString
            If GraphicTextStringChk Is Nothing Then GraphicTextStringChk = ""
            Dim GraphicTextSizeF As SizeF = .MeasureString(GraphicTextStringChk, GraphicTextMeasureFont)
            Return (CStr(Math.Truncate(GraphicTextSizeF.Width)) & "|" & CStr(Math.Truncate(GraphicTextSizeF.Height)))
        End With
    End Function

    ''' <summary>
    ''' Hit-tests a point against Guardian.PathBase and returns True when the point lies inside the
    ''' path's filled region. The temporary Region is disposed before returning.
    ''' </summary>
    Private Function PathRegion(ByVal xOf As Integer, ByVal yOf As Integer)
        On Error Resume Next
        Dim RegionFound As Boolean = False
        Dim RegionVisible As Boolean
        Dim RegionPath As GraphicsPath = Guardian.PathBase
        Dim RegionOf As New Region(RegionPath)
        RegionVisible = RegionOf.IsVisible(CSng(xOf), CSng(yOf))
        RegionOf.Dispose()
        If RegionVisible Then
            RegionFound = True
        End If
        Return RegionFound
    End Function

#End Region

#Region "Events"

    ''' <summary>
    ''' Uses the form's xRuler and yRuler as the drop point instead of the event's X and Y. The
    ''' DoEvents calls let pending window messages run before and after the drop is processed.
    ''' </summary>
    Private Sub pDRAW_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pDRAW.DragDrop
        On Error Resume Next
        Application.DoEvents()
        DragDropObject(sender, e, xRuler, yRuler)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' While PreventMouse is True, the drop effect is not set here.
    ''' </summary>
    Private Sub pDRAW_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pDRAW.DragEnter
        On Error Resume Next
        If PreventMouse <> True Then
            Application.DoEvents()
            DragEnterObject(sender, e, xRuler, yRuler)
            Application.DoEvents()
        End If
    End Sub

    Private Sub DragDropObject(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs,
                               ByVal xPosOf As Integer, ByVal yPosOf As Integer)
        ' On Error Resume Next skips any failing statement and carries on with the next one. A
        ' failed parse or save therefore does not stop the rest of the drop handling.
        On Error Resume Next
        Dim IndexCount As Integer
        ' StateOf 8 ignores drops completely, so state, cursor and timers stay untouched.
        Select Case StateOf
            Case 8
                Exit Sub
        End Select
        If PreventMouse = True Then Exit Sub
        sender.DragDrop()
        ' Bitmap data is checked before file drops, so a payload carrying both is handled as a
        ' bitmap.
        If e.Data.GetDataPresent(DataFormats.Bitmap) Then
            Dim BitmapObject As Bitmap = e.Data.GetData(DataFormats.Bitmap)
            Dim SetupFileTarget As String = Path.Combine(Path.GetTempPath(), "XCDGFT.dat")
            ' The old temp file is deleted first, so the existence check after Save reflects only
            ' this save.
            If System.IO.File.Exists(SetupFileTarget) = True Then
                System.IO.File.Delete(SetupFileTarget)
            End If
            BitmapObject.Save(SetupFileTarget)
            If System.IO.File.Exists(SetupFileTarget) = False Then Exit Sub
            GuideImage(SetupFileTarget, False, -99, True)
            Exit Sub
        End If
        ' Only the first dropped path is used. It is loaded as an image and re-saved to the same
        ' temp file, so GuideImage always receives the same path.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim BitmapObject As Bitmap =
                Image.FromFile(CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString())
            Dim SetupFileTarget As String = Path.Combine(Path.GetTempPath(), "XCDGFT.dat")
            If System.IO.File.Exists(SetupFileTarget) = True Then
                System.IO.File.Delete(SetupFileTarget)
            End If
            BitmapObject.Save(SetupFileTarget)
            If System.IO.File.Exists(SetupFileTarget) = False Then Exit Sub
            GuideImage(SetupFileTarget, False, -99, True)
            Exit Sub
        End If
        ' The colour comes from the alpha, red, green and blue text boxes, whose text is converted
        ' to integers implicitly. When nothing is selected, this pen is replaced further down.
        Dim NewColor As Pen = New Pen(Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text), PencilSize)
        Application.DoEvents()
        IndexCount = 0
        ' Each ObjectBase entry is a "|"-separated record. Fields 3 and 4 hold position and fields
        ' 6 and 7 hold size. IndexCount tracks the record's position, because For Each gives no
        ' index.
        For Each ObjectData As String In Guardian.ObjectBase
            Dim ObjectString() = Split(ObjectData.ToString, "|")
            Dim ObjectName As String = ObjectString(0)
            Dim ObjectKind As Integer = ObjectString(1)
            Dim xPos As Integer = ObjectString(3)
            Dim yPos As Integer = ObjectString(4)
            Dim xSize As Integer = ObjectString(6)
            Dim ySize As Integer = ObjectString(7)
            ' Case ranges are inclusive. With xPos 100 and xSize 50, drop X values from 100 to 150
            ' hit, including 150. A negative size gives an empty range and never hits. Every
            ' overlapping object is changed, not only the topmost.
            Select Case xPosOf
                Case xPos To xPos + xSize
                    Select Case yPosOf
                        Case yPos To yPos + ySize
                            ' The pen colours are applied only when no shape is being composed
                            ' (ComposingDrag 0). Pens aColor to nColor go into fields 45 to 56, 59
                            ' and 60 as "width,A,R,G,B". For example, a 2-wide opaque red pen
                            ' becomes "2,255,255,0,0".
                            Select Case UShape1.ComposingDrag
                                Case 0
                                    Guardian.ObjectChange(IndexCount, 45,
                                                    aColor.Width & "," & aColor.Color.A & "," &
                                                    aColor.Color.R & "," & aColor.Color.G & "," & aColor.Color.B, False)
                                    Guardian.ObjectChange(IndexCount, 46,
                                                    bColor.Width & "," & bColor.Color.A & "," &
                                                    bColor.Color.R & "," & bColor.Color.G & "," & bColor.Color.B, False)
                                    Guardian.ObjectChange(IndexCount, 47,
                                                    cColor.Width & "," & cColor.Color.A & "," &
                                                    cColor.Color.R & "," & cColor.Color.G & "," & cColor.Color.B, False)
                                    Guardian.ObjectChange(IndexCount, 48,
                                                    dColor.Width & "," & dColor.Color.A & "," &
                                                    dColor.Color.R & "," & dColor.Color.G & "," & dColor.Color.B, False)
                                    Guardian.ObjectChange(IndexCount, 49,
                                                    eColor.Width & "," & eColor.Color.A & "," &
                                                    eColor.Color.R & "," & eColor.Color.G & "," & eColor.Color.B, False)
                                    Guardian.ObjectChange(IndexCount, 50,
                                                    fColor.Width & "," & fColor.Color.A & "," &
                                                    fColor.Color.R & "," & fColor.Color.G & "," & fColor.Color.B, False)
                                    Guardian.ObjectChange(IndexCount, 51,
                                                    gColor.Width & "," & gColor.Color.A & "," &
                                                    gColor.Color.R & "," & gColor.Color.G & "," & gColor.Color.B, False)
                                    Guardian.ObjectChange(IndexCount, 52,
                                                    hColor.Width & "," & hColor.Color.A & "," &
                                                    hColor.Color.R & "," & hColor.Color.G & "," & hColor.Color.B, False)
                                    Guardian.ObjectChange(IndexCount, 53,
                                                    iColor.Width & "," & iColor.Color.A & "," &
                                                    iColor.Color.R & "," & iColor.Color.G & "," & iColor.Color.B, False)
                                    Guardian.ObjectChange(IndexCount, 54,
                                                    jColor.Width & "," & jColor.Color.A & "," &
                                                    jColor.Color.R & "," & jColor.Color.G & "," & jColor.Color.B, False)
                                    Guardian.ObjectChange(IndexCount, 55,
                                                    kColor.Width & "," & kColor.Color.A & "," &
                                                    kColor.Color.R & "," & kColor.Color.G & "," & kColor.Color.B, False)
                                    Guardian.ObjectChange(IndexCount, 56,
                                                    lColor.Width & "," & lColor.Color.A & "," &
                                                    lColor.Color.R & "," & lColor.Color.G & "," & lColor.Color.B, False)
                                    Guardian.ObjectChange(IndexCount, 59,
                                                    mColor.Width & "," & mColor.Color.A & "," &
                                                    mColor.Color.R & "," & mColor.Color.G & "," & mColor.Color.B, False)
                                    Guardian.ObjectChange(IndexCount, 60,
                                                    nColor.Width & "," & nColor.Color.A & "," &
                                                    nColor.Color.R & "," & nColor.Color.G & "," & nColor.Color.B, False)
                            End Select
                    End Select
            End Select
            ' The index must advance for every record, hit or not, so that it stays aligned with
            ' ObjectBase.
            IndexCount = IndexCount + 1
        Next
        ' States 0, 1 and 3 never create a shape. Other states do so only while composing
        ' (ComposingDrag 1) with a ComposingIndex other than -1.
        Select Case StateOf
            Case 0, 1, 3
            Case Else
                Select Case UShape1.ComposingDrag
                    Case 1
                        Select Case UShape1.ComposingIndex
                            Case -1
                                Exit Select
                            Case Else
                                Dim SystemStamp As String = Guardian.GenerateIdentity()
                                ' The new shape gets a box reaching 25 pixels on each side of the
                                ' drop point. A drop at (200,120) gives (175,95)-(225,145).
                                Dim TheDimension As Integer = 25
                                SetSettings(True, SystemStamp, StateOf,
                                            xPosOf - TheDimension, yPosOf - TheDimension,
                                            xPosOf + TheDimension, yPosOf + TheDimension)
                                ' Selects the last record in ObjectBase; the edits below treat it
                                ' as the new shape.
                                Guardian.SelectedOf = Guardian.ObjectBase.Count - 1
                                UView1.BodyIndex = Guardian.SelectedOf
                        End Select
                End Select
        End Select
        ' With no selection, the swatch PCOX and the background are set from the fully opaque RGB
        ' text box colour with a 1-pixel pen.
        Select Case Guardian.SelectedOf
            Case -1
                NewColor = New Pen(Color.FromArgb(255, LCOR.Text, LCOG.Text, LCOB.Text), 1)
                PCOX.BackColor = NewColor.Color
                PCOX.Invalidate()
                BackcolorUpdate(NewColor)
            Case Else
                Select Case StateOf
                    Case 0, 1, 3
                    Case Else
                        Select Case UShape1.ComposingDrag
                            Case 1
                                ' Stores the state code as the shape's kind in the CodeOf field.
                                ' Field 1 becomes 0 when the stroke-shape menu item is checked and
                                ' 1 otherwise.
                                Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.CodeOf, CStr(StateOf), False)
                                Select Case UShape1.DrawStrokeShapeToolStripMenuItem.Checked
                                    Case True
                                        Guardian.ObjectChange(Guardian.SelectedOf, 1, CStr(0), False)
                                    Case False
                                        Guardian.ObjectChange(Guardian.SelectedOf, 1, CStr(1), False)
                                End Select
                                Guardian.ObjectChange(Guardian.SelectedOf, 10, RoutineCommand(FigureOf), False)
                                ' The record is read again after the changes above, so the
                                ' position fields reflect the box built by SetSettings.
                                Dim ObjectString() = Split(CType(Guardian.ObjectBase(Guardian.SelectedOf), String), "|")
                                Select Case StateOf
                                    ' States 1100 to 1150 set field 47 to a 1-wide opaque black
                                    ' pen. They then move one axis by 25 and set that axis's size
                                    ' to 1. Starting from X 175, X becomes 200, the drop point's
                                    ' X, so the 50-pixel box collapses to a 1-pixel band through
                                    ' the drop point. Val yields 0 for a non-numeric field.
                                    Case 1100
                                        Guardian.ObjectChange(Guardian.SelectedOf, 47, "1,255,0,0,0", False)
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.PositionX, CStr(Val(ObjectString(3)) + 25), False)
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.WidthX, CStr(1), False)
                                    Case 1110
                                        Guardian.ObjectChange(Guardian.SelectedOf, 47, "1,255,0,0,0", False)
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.PositionY, CStr(Val(ObjectString(4)) + 25), False)
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.WidthY, CStr(1), False)
                                    Case 1120
                                        Guardian.ObjectChange(Guardian.SelectedOf, 47, "1,255,0,0,0", False)
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.PositionX, CStr(Val(ObjectString(3)) + 25), False)
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.WidthX, CStr(1), False)
                                    Case 1130
                                        Guardian.ObjectChange(Guardian.SelectedOf, 47, "1,255,0,0,0", False)
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.PositionY, CStr(Val(ObjectString(4)) + 25), False)
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.WidthY, CStr(1), False)
                                    Case 1140
                                        Guardian.ObjectChange(Guardian.SelectedOf, 47, "1,255,0,0,0", False)
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.PositionX, CStr(Val(ObjectString(3)) + 25), False)
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.WidthX, CStr(1), False)
                                    Case 1150
                                        Guardian.ObjectChange(Guardian.SelectedOf, 47, "1,255,0,0,0", False)
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.PositionY, CStr(Val(ObjectString(4)) + 25), False)
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.WidthY, CStr(1), False)
                                    ' State 1700 resizes the shape to 300 by 20. States 8000 and
                                    ' 8001 set only its X size to 300.
                                    Case 1700
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.WidthX, CStr(300), False)
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.WidthY, CStr(20), False)
                                    Case 8000
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.WidthX, CStr(300), False)
                                    Case 8001
                                        Guardian.ObjectChange(Guardian.SelectedOf, Guardian.IndexOf.WidthX, CStr(300), False)
                                End Select
                        End Select
                End Select
        End Select
        ' Every drop that gets past the early exits ends here. The compose flag, cursor and state
        ' are reset, and TmTech does the redraw 50 ms later, after this event has returned.
        UShape1.ComposingDrag = 0
        CursorsSetup(Cursors.Arrow)
        StateOf = 0
        TmTech.Interval = 50
        TmTech.Enabled = True
    End Sub

    Private Sub DragEnterObject(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs,
                                ByVal xPosOf As Integer, ByVal yPosOf As Integer)
        ' Copy is allowed for a dragged PictureBox, bitmap data or files. Any other payload gets
        ' None, so no drop follows. The bitmap and file checks come after the PictureBox test so
        ' they can override its None.
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
        If e.Data.GetDataPresent(DataFormats.Bitmap) Then
            e.Effect = DragDropEffects.Copy
        End If
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub TmTech_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmTech.Tick
        On Error Resume Next
        ' One-shot: the timer stops itself, so each arm gives exactly one refresh.
        TmTech.Enabled = False
        ' A change of selected index clears the snapshot to "None", which forces CurrentGet to
        ' reload the new selection.
        Select Case CompareIndex
            Case Guardian.SelectedOf
            Case Else
                CompareSettings = "None"
        End Select
        CompareIndex = Guardian.SelectedOf
        ' Without a selection, the check list and check string are cleared and the thumbnail is
        ' hidden.
        Select Case Guardian.SelectedOf
            Case -1
                ThumbnailShow = False
                Guardian.CheckBase.Clear()
                Guardian.CheckString = ""
            Case Else
                ' CurrentGet reloads only when the snapshot is "None" or differs from the selected
                ' record's text. An unchanged record just keeps its snapshot.
                Select Case CompareSettings
                    Case "None"
                        CurrentGet(Guardian.SelectedOf)
                        CompareSettings = CStr(Guardian.ObjectBase(Guardian.SelectedOf))
                    Case Guardian.ObjectBase(Guardian.SelectedOf)
                        CompareSettings = CStr(Guardian.ObjectBase(Guardian.SelectedOf))
                    Case Else
                        CurrentGet(Guardian.SelectedOf)
                        CompareSettings = CStr(Guardian.ObjectBase(Guardian.SelectedOf))
                End Select
                ThumbnailShow = True
        End Select
        pDRAW.Image = Guardian.DynamicImage(pDRAW, Guardian.ShowShapeStartpoint, Guardian.ShowShapeIndex, True)
        ' The status block shows the object count with an "e" suffix, such as "12e" for twelve
        ' objects.
        InfoF_Block = CStr(Guardian.ObjectBase.Count) & "e"
        UView1.UpdateView()
        PBUI.Invalidate()
        PRUX.Invalidate()
        PGCO.Invalidate()
        RulerInfo()
        ' Each follow-up timer is started only when it is not already running. A tick arriving
        ' while one runs therefore leaves its pending interval alone.
        If TmThumbnail.Enabled <> True Then
            TmThumbnail.Interval = 100
            TmThumbnail.Enabled = True
        End If
        If TmEnabled.Enabled <> True Then
            TmEnabled.Interval = 200
            TmEnabled.Enabled = True
        End If
        ' The zoom view is updated only when its panel is visible and xZoom is not 0.
        If PNZO.Visible = True Then
            If xZoom <> 0 Then
                ZoomUpdate()
            End If
        End If
    End Sub

    Private Sub TmRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmRefresh.Tick
        On Error Resume Next
        ' One-shot like TmTech: each arm gives a single repaint and tooltip update.
        TmRefresh.Enabled = False
        pDRAW.Invalidate()
        ToolTipShowHide()
        Select Case StateOf
            ' State 5 tracks a crop rectangle. Removing "-" from the difference text yields its
            ' absolute value: a start of 300 and an end of 120 give "-180", which becomes 180.
            Case 5
                Dim xEndTemp As String = CStr(Guardian.CropEndX - Guardian.CropStartX)
                Dim yEndTemp As String = CStr(Guardian.CropEndY - Guardian.CropStartY)
                xEndTemp = Replace(xEndTemp, "-", "")
                yEndTemp = Replace(yEndTemp, "-", "")
                Guardian.RectangleOf.Width = CInt(xEndTemp)
                Guardian.RectangleOf.Height = CInt(yEndTemp)
                ' InfoC shows the crop start and InfoD its size, each converted by CalculateSize
                ' with RulerIndex and followed by RulerText.
                InfoC_Block = CalculateSize(Guardian.CropStartX, 1, RulerIndex, RulerIndex) & ", " &
                              CalculateSize(Guardian.CropStartY, 1, RulerIndex, RulerIndex) & RulerText
                InfoD_Block = CalculateSize(Guardian.RectangleOf.Width, 1, RulerIndex, RulerIndex) & ", " &
                              CalculateSize(Guardian.RectangleOf.Height, 1, RulerIndex, RulerIndex) & RulerText
                PBUI.Invalidate()
        End Select
    End Sub

    Private Sub TmUndo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmUndo.Tick
        On Error Resume Next
        TmUndo.Enabled = False
    End Sub

    ''' <summary>
    ''' The colour list in PGCO is drawn by UView1 with the paint event's Graphics and the panel
    ''' itself.
    ''' </summary>
    Private Sub PGCO_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PGCO.Paint
        On Error Resume Next
        UView1.DrawListColor(e.Graphics, sender)
    End Sub

#End Region

End Class
