' Handles the main form's edge-frame placement, effect text boxes, screen capture and page-count
' tools. Three text boxes check their text, copy valid numbers into the shadow and blur fields and
' their scroll controls, then redraw. Placement menu items pass a code to PositionUpdate, which
' checks the edge frame (CheckEdgeFrame), may open the paper dialog, rewrites the selected
' object's record through Guardian.ObjectChange, and then starts TmTech. Capture runs
' PRINS_MouseDown, which builds a padded bitmap, copies it to the clipboard and passes it to
' SaveOfScreen, which keeps the chosen format in ScreenFilter and the saved name in ScreenFileName
' for the next save. Every method here uses On Error Resume Next, so a failing statement is
' skipped and the method carries on.
#Region "Imports"
Imports System.Threading
Imports System.Drawing.Imaging
Imports MetroFramework
Imports System.IO
Imports System.Drawing.Drawing2D
Imports CalvaVex

#End Region

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm


    ''' <summary>
    ''' Empty text returns at once, so clearing the box leaves ShadowWidth unchanged. Other text is
    ''' applied only when CheckValue returns True: the value goes to ShadowWidth, then to UXTR's
    ''' scroll position, then GraphicsUpdate and UpdateOf(1) redraw. Text that fails the check is
    ''' ignored.
    ''' </summary>
    Private Sub TXTR_TextChanged(sender As Object, e As EventArgs) Handles TXTR.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case ""
                Exit Sub
            Case Else
                Select Case CheckValue(sender.Text)

                    Case True
                        ShadowWidth = sender.Text
                        UXTR.ScrollSet = ShadowWidth
                        GraphicsUpdate()
                        UpdateOf(1)

                    Case Else
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Works the same way as TXTR_TextChanged, but the value goes to SigmaBellOf and UXGB.
    ''' </summary>
    Private Sub TXGB_TextChanged(sender As Object, e As EventArgs) Handles TXGB.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case ""
                Exit Sub
            Case Else
                Select Case CheckValue(sender.Text)

                    Case True
                        SigmaBellOf = sender.Text
                        UXGB.ScrollSet = SigmaBellOf
                        GraphicsUpdate()
                        UpdateOf(1)

                    Case Else
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Works the same way as TXTR_TextChanged, but the value goes to SmoothBell and UXGS.
    ''' </summary>
    Private Sub TXGS_TextChanged(sender As Object, e As EventArgs) Handles TXGS.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case ""
                Exit Sub
            Case Else
                Select Case CheckValue(sender.Text)

                    Case True
                        SmoothBell = sender.Text
                        UXGS.ScrollSet = SmoothBell
                        GraphicsUpdate()
                        UpdateOf(1)

                    Case Else
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' The placement menu items store their code in ObjectPosition and pass it to PositionUpdate.
    ''' Code 1 stretches over the whole frame, 2 uses the left column, 3 the middle column and 4 the
    ''' right column.
    ''' </summary>
    Private Sub FullStretchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FullStretchToolStripMenuItem.Click
        On Error Resume Next
        ObjectPosition = 1
        PositionUpdate(ObjectPosition)
    End Sub

    Private Sub LeftMarginToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LeftMarginToolStripMenuItem.Click
        On Error Resume Next
        ObjectPosition = 2
        PositionUpdate(ObjectPosition)
    End Sub

    Private Sub MidMarginToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MidMarginToolStripMenuItem.Click
        On Error Resume Next
        ' When EdgeColumnX3 is 0 there is no third column boundary, so a middle placement falls
        ' back to full stretch (code 1) instead of measuring from X2 to X3.
        If Guardian.EdgeColumnX3 = 0 Then
            ObjectPosition = 1
        Else
            ObjectPosition = 3
        End If
        PositionUpdate(ObjectPosition)
    End Sub

    Private Sub RightMarginToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RightMarginToolStripMenuItem.Click
        On Error Resume Next
        ObjectPosition = 4
        PositionUpdate(ObjectPosition)
    End Sub

    ''' <summary>
    ''' Dest starts True, and each test can only clear it. So one failure is enough to return False:
    ''' an empty or "Blank" edge name, or a zero EdgeColumnW1 or EdgeColumnH1. The function has no
    ''' declared type, so the Boolean comes back as an Object.
    ''' </summary>
    Private Function CheckEdgeFrame()
        On Error Resume Next

        Dim Dest As Boolean = True

        Select Case Guardian.EdgeName
            Case ""
                Dest = False
            Case "Blank"
                Dest = False
            Case Else

        End Select

        If Not Guardian.EdgeColumnW1 = 0 Then
            'Do nothing
        Else
            Dest = False
        End If

        If Not Guardian.EdgeColumnH1 = 0 Then
            'Do nothing
        Else
            Dest = False
        End If

        Return Dest
    End Function

    ''' <summary>
    ''' Moves and resizes the object at Guardian.SelectedOf in Guardian.ObjectBase, using the type
    ''' code in the third pipe-separated field of its record. ObjectChange fields 3 and 6 receive
    ''' the horizontal start and width, and fields 4 and 7 receive the vertical start and height.
    ''' Codes 1100, 1120 and 1140 never get a new width, codes 1110, 1130 and 1150 keep their
    ''' vertical fields, and all other codes get all four fields.
    ''' </summary>
    Public Sub PositionUpdate(ByVal CodeOf As Integer)

        On Error Resume Next
        'Check for default Edge

        Select Case CheckEdgeFrame()

            Case False

                ' With no usable frame, TabPlugin(6) runs, pending events are processed and the
                ' code pauses 100 ms. The paper form is then disposed and shown modally.
                ' Afterwards the method goes on with whatever frame values exist at that point.
                TabPlugin(6)
                Application.DoEvents()
                Thread.Sleep(100)
                frmPaper.Dispose()
                frmPaper.ShowDialog()

            Case Else

        End Select


        ' Nothing changes unless CheckObjectSelected reports a selection.
        Select Case CheckObjectSelected(True, False, False)
            Case Is = False
                Exit Sub
            Case Else
        End Select

        Dim BorderOf As Integer = 0
        Dim SplitIn() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")

        ' Type "8000" gets BorderOf = 1, which moves the start in by one and shrinks the size by
        ' one. For example, X1 = 50 and W1 = 400 give X 51 and width 399.
        Select Case SplitIn(2)
            Case "8000"
                BorderOf = 1
            Case Else

        End Select

        Select Case CodeOf
            Case 1

                Select Case SplitIn(2)

                    Case "1100", "1120", "1140"

                        Guardian.ObjectChange(Guardian.SelectedOf, 4, Guardian.EdgeColumnY1 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 7, Guardian.EdgeColumnH1 - BorderOf)

                    Case "1110", "1130", "1150"

                        Guardian.ObjectChange(Guardian.SelectedOf, 3, Guardian.EdgeColumnX1 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 6, Guardian.EdgeColumnW1 - BorderOf)

                    Case Else

                        Guardian.ObjectChange(Guardian.SelectedOf, 3, Guardian.EdgeColumnX1 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 4, Guardian.EdgeColumnY1 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 6, Guardian.EdgeColumnW1 - BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 7, Guardian.EdgeColumnH1 - BorderOf)

                End Select

            ' The left column runs from X1 to X2. For example, X1 = 50 and X2 = 250 give width
            ' 200, or 199 for type "8000".
            Case 2

                Select Case SplitIn(2)

                    Case "1100", "1120", "1140"

                        Guardian.ObjectChange(Guardian.SelectedOf, 3, Guardian.EdgeColumnX1 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 4, Guardian.EdgeColumnY1 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 7, Guardian.EdgeColumnH1 - BorderOf)

                    Case "1110", "1130", "1150"

                        Guardian.ObjectChange(Guardian.SelectedOf, 3, Guardian.EdgeColumnX1 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 6, Guardian.EdgeColumnX2 - Guardian.EdgeColumnX1 - BorderOf)

                    Case Else

                        Guardian.ObjectChange(Guardian.SelectedOf, 3, Guardian.EdgeColumnX1 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 4, Guardian.EdgeColumnY1 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 6, Guardian.EdgeColumnX2 - Guardian.EdgeColumnX1 - BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 7, Guardian.EdgeColumnH1 - BorderOf)

                End Select

            Case 3

                ' Replace turns the number into text without its minus sign, and the result is
                ' converted back, giving the distance between X2 and X3 in either order. For
                ' example, X2 = 300 and X3 = 250 give -50, which becomes 50.
                Dim WidthOf As Single = Guardian.EdgeColumnX3 - Guardian.EdgeColumnX2
                WidthOf = Replace(WidthOf, "-", "")

                Select Case SplitIn(2)

                    Case "1100", "1120", "1140"

                        Guardian.ObjectChange(Guardian.SelectedOf, 3, Guardian.EdgeColumnX2 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 4, Guardian.EdgeColumnY1 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 7, Guardian.EdgeColumnH1 - BorderOf)

                    Case "1110", "1130", "1150"

                        Guardian.ObjectChange(Guardian.SelectedOf, 3, Guardian.EdgeColumnX2 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 6, WidthOf - BorderOf)

                    Case Else

                        Guardian.ObjectChange(Guardian.SelectedOf, 3, Guardian.EdgeColumnX2 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 4, Guardian.EdgeColumnY1 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 6, WidthOf - BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 7, Guardian.EdgeColumnH1 - BorderOf)
                End Select

            ' The right column starts at X3 if it is set, otherwise at X2, and ends at the frame's
            ' right edge X1 + W1. For example, X1 = 50, W1 = 600 and X3 = 450 give start 450 and
            ' width 600 - 450 + 50 = 200, which ends at 650.
            Case 4

                Select Case SplitIn(2)

                    Case "1100", "1120", "1140"

                        ' For these codes the start is set to the frame's right edge X1 + W1, with
                        ' no BorderOf offset, and the width is not changed.
                        Guardian.ObjectChange(Guardian.SelectedOf, 3, Guardian.EdgeColumnX1 + Guardian.EdgeColumnW1)
                        Guardian.ObjectChange(Guardian.SelectedOf, 4, Guardian.EdgeColumnY1 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 7, Guardian.EdgeColumnH1 - BorderOf)

                    Case "1110", "1130", "1150"

                        If Guardian.EdgeColumnX3 = 0 Then
                            Guardian.ObjectChange(Guardian.SelectedOf, 3, Guardian.EdgeColumnX2 + BorderOf)
                            Guardian.ObjectChange(Guardian.SelectedOf, 6, Guardian.EdgeColumnW1 - Guardian.EdgeColumnX2 + Guardian.EdgeColumnX1 - BorderOf)
                        Else
                            Guardian.ObjectChange(Guardian.SelectedOf, 3, Guardian.EdgeColumnX3 + BorderOf)
                            Guardian.ObjectChange(Guardian.SelectedOf, 6, Guardian.EdgeColumnW1 - Guardian.EdgeColumnX3 + Guardian.EdgeColumnX1 - BorderOf)
                        End If

                    Case Else

                        If Guardian.EdgeColumnX3 = 0 Then
                            Guardian.ObjectChange(Guardian.SelectedOf, 3, Guardian.EdgeColumnX2 + BorderOf)
                            Guardian.ObjectChange(Guardian.SelectedOf, 6, Guardian.EdgeColumnW1 - Guardian.EdgeColumnX2 + Guardian.EdgeColumnX1 - BorderOf)
                        Else
                            Guardian.ObjectChange(Guardian.SelectedOf, 3, Guardian.EdgeColumnX3 + BorderOf)
                            Guardian.ObjectChange(Guardian.SelectedOf, 6, Guardian.EdgeColumnW1 - Guardian.EdgeColumnX3 + Guardian.EdgeColumnX1 - BorderOf)
                        End If

                        Guardian.ObjectChange(Guardian.SelectedOf, 4, Guardian.EdgeColumnY1 + BorderOf)
                        Guardian.ObjectChange(Guardian.SelectedOf, 7, Guardian.EdgeColumnH1 - BorderOf)
                End Select
        End Select

        ' Every path that gets past the selection check ends by starting TmTech at a 10 ms
        ' interval, after all ObjectChange calls are done.
        TmTech.Interval = 10
        TmTech.Enabled = True

    End Sub

    ''' <summary>
    ''' Only a left click acts. The wait cursor shows while PasteOfImage runs.
    ''' </summary>
    Private Sub PRIS_MouseDown(sender As Object, e As MouseEventArgs) Handles PRIS.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Cursor.Current = Cursors.WaitCursor
                PasteOfImage()
                Cursor.Current = Cursors.Default
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' A left click opens the clipart named by the last ClipartFileName.
    ''' </summary>
    Private Sub PRCL_MouseDown(sender As Object, e As MouseEventArgs) Handles PRCL.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                OpenOfClipart(ClipartFileName)
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Captures the form's client area onto a white bitmap that is PutIn (100) larger on every
    ''' side. BitBlt uses the standard SRCCOPY raster operation and places the copy at x = 100 and y
    ''' = 150 (PutIn + PutIn / 2). For example, an 800x600 client area gives a 1000x800 bitmap, with
    ''' the capture filling 100..900 across and 150..750 down.
    ''' </summary>
    Private Sub PRINS_MouseDown(sender As Object, e As MouseEventArgs) Handles PRINS.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left


                Dim PutIn As Integer = 100
                Dim NewPen As Pen = New Pen(Color.FromArgb(168, 170, 171), 1)

                Dim GrCN As Graphics = Me.CreateGraphics()
                Dim BitmapOf As New Bitmap(Me.ClientRectangle.Width + (PutIn * 2), _
                                           Me.ClientRectangle.Height + (PutIn * 2), _
                                           GrCN)

                Dim GrB As Graphics
                GrB = Graphics.FromImage(BitmapOf)
                GrB.FillRectangle(Brushes.White, 0, 0, Me.ClientRectangle.Width + (PutIn * 2), _
                                  Me.ClientRectangle.Height + (PutIn * 2))

                ' Both device contexts are released before GrB draws the watermark. GDI+ drawing
                ' on a Graphics fails while its HDC is still held.
                Dim HdcImg As IntPtr = GrCN.GetHdc
                Dim HdcBmp As IntPtr = GrB.GetHdc

                BitBlt(HdcBmp, PutIn, PutIn + (PutIn / 2), Me.ClientRectangle.Width, Me.ClientRectangle.Height, _
                       HdcImg, 0, 0, &HCC0020)

                GrCN.ReleaseHdc(HdcImg)
                GrB.ReleaseHdc(HdcBmp)

                ' The watermark is given the client area's width and height, not the padded
                ' bitmap's size.
                Guardian.DrawWatermark(GrB, Me.ClientRectangle.Width, Me.ClientRectangle.Height, Guardian.WatermarkCode)

                Dim WidthOf As Integer = BitmapOf.Width
                Dim HeightOf As Integer = BitmapOf.Height
                ' Bmp is a same-size copy of BitmapOf. The clipboard and the save dialog both get
                ' Bmp, and only BitmapOf is disposed here.
                Dim Bmp As New Bitmap(BitmapOf, WidthOf, HeightOf)
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Bmp)

                SaveOfScreen(Bmp, ScreenFileName)

                NewPen.Dispose()
                GrCN.Dispose()
                GrB.Dispose()
                BitmapOf.Dispose()

            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Sets PreventMouse, asks for a file name and saves Bmp in the format matching the chosen
    ''' extension, not the filter. The filter index is remembered in ScreenFilter so the next dialog
    ''' opens on the same format.
    ''' </summary>
    Public Sub SaveOfScreen(ByVal Bmp As Bitmap, ByVal FileName As String)
        On Error Resume Next
        Dim DestName As String
        PreventMouse = True
        Dim OdirectFI As String = System.IO.Path.GetFileName(FileName)
        ' Taking Len - 0 characters from the left keeps the whole name, so FileNameOnly equals the
        ' file name including its extension.
        Dim FileNameOnly As String = Microsoft.VisualBasic.Left(OdirectFI, Len(OdirectFI) - 0)

        Dim SaveLoad As New SaveFileDialog
        With SaveLoad
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .Filter = "Bitmap (*.bmp)|*.bmp|Joint Photographic (*.jpg)|*.jpg|Graphics Interchange (*.gif)|*.gif|Portable Graphics (*.png)|*.png|Tagged Image File (*.tif)|*.tif"
            .FilterIndex = ScreenFilter

            ' A previous file that still exists seeds the dialog with its folder and name;
            ' otherwise the dialog opens on the Desktop with an empty name.
            Select Case File.Exists(FileName)

                Case True

                    .InitialDirectory = Path.GetDirectoryName(FileName)
                    .FileName = FileNameOnly

                Case Else

                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = ""
            End Select

        End With

        If SaveLoad.ShowDialog() = Windows.Forms.DialogResult.OK Then

            DestName = SaveLoad.FileName
            ' The extension is the text after the last dot, in lower case, so "Shot.PNG" becomes
            ' "png". A name with no dot gives index -1 + 1 = 0, so the whole name is used, no case
            ' matches and nothing is saved.
            DestName = DestName.Substring(DestName.LastIndexOf(".") + 1).ToLower()

            ' Err is cleared just before the save, so the check below reflects only the Bmp.Save
            ' call; any error there is skipped because of On Error Resume Next.
            Err.Clear()
            Select Case DestName

                Case "bmp"
                    ScreenFilter = 1
                    Bmp.Save(SaveLoad.FileName, System.Drawing.Imaging.ImageFormat.Bmp)

                Case "jpg", "jpeg"
                    ScreenFilter = 2
                    Bmp.Save(SaveLoad.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)

                Case "gif"
                    ScreenFilter = 3
                    Bmp.Save(SaveLoad.FileName, System.Drawing.Imaging.ImageFormat.Gif)

                Case "png"
                    ScreenFilter = 4
                    Bmp.Save(SaveLoad.FileName, System.Drawing.Imaging.ImageFormat.Png)

                Case "tif", "tiff"
                    ScreenFilter = 5
                    Bmp.Save(SaveLoad.FileName, System.Drawing.Imaging.ImageFormat.Tiff)

                Case Else

            End Select

            ' The name is remembered even when no format matched, but not when saving fails.
            If Err.Number <> 0 Then
                MessageBox.Show(Err.Description)
            Else
                ScreenFileName = SaveLoad.FileName
            End If
        End If

        SaveLoad = Nothing


        ' TmRelease is started at 500 ms only when it is not already running, so repeated saves do
        ' not restart its countdown.
        If TmRelease.Enabled = False Then
            TmRelease.Interval = 500
            TmRelease.Enabled = True
        Else
            'Do nothing.
        End If

    End Sub

    ''' <summary>
    ''' A left click puts PISC's text, followed by a line break, on the clipboard.
    ''' </summary>
    Private Sub PISC_MouseDown(sender As Object, e As MouseEventArgs) Handles PISC.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetText(PISC.Text & vbCrLf)
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Unchecks all six page menu items and hides labels LBPGA to LBPGF. It then checks the item
    ''' for IndexOf and shows the first IndexOf labels, but only for 2 to 6; a single page shows no
    ''' label. A value outside 1 to 6 leaves everything unchecked and hidden.
    ''' </summary>
    Public Sub PageWorkShow(ByVal IndexOf As Integer)

        On Error Resume Next
        Show1PageToolStripMenuItem.Checked = False
        Show2PagesToolStripMenuItem.Checked = False
        Show3PagesToolStripMenuItem.Checked = False
        Show4PagesToolStripMenuItem.Checked = False
        Show5PagesToolStripMenuItem.Checked = False
        Show6PagesToolStripMenuItem.Checked = False

        LBPGA.Visible = False

        LBPGB.Visible = False

        LBPGC.Visible = False

        LBPGD.Visible = False

        LBPGE.Visible = False

        LBPGF.Visible = False
        ' IndexOf is stored before the Select checks it, so even an out-of-range value ends up in
        ' PagesShowOf.
        PagesShowOf = IndexOf


        Select Case IndexOf
            Case 1

                'Page zero
                Show1PageToolStripMenuItem.Checked = True

            Case 2
                'Page zero and 1
                Show2PagesToolStripMenuItem.Checked = True
                LBPGA.Visible = True
                LBPGB.Visible = True

            Case 3
                'Page zero, 1 and 2
                Show3PagesToolStripMenuItem.Checked = True
                LBPGA.Visible = True
                LBPGB.Visible = True
                LBPGC.Visible = True

            Case 4
                'Page zero, 1, 2 and 3
                Show4PagesToolStripMenuItem.Checked = True
                LBPGA.Visible = True
                LBPGB.Visible = True
                LBPGC.Visible = True
                LBPGD.Visible = True

            Case 5
                'Page zero, 1, 2, 3 and 4
                Show5PagesToolStripMenuItem.Checked = True
                LBPGA.Visible = True
                LBPGB.Visible = True
                LBPGC.Visible = True
                LBPGD.Visible = True
                LBPGE.Visible = True

            Case 6
                'Page zero, 1, 2, 3, 4 and 5
                Show6PagesToolStripMenuItem.Checked = True
                LBPGA.Visible = True
                LBPGB.Visible = True
                LBPGC.Visible = True
                LBPGD.Visible = True
                LBPGE.Visible = True
                LBPGF.Visible = True
            Case Else
        End Select

        ' PageMemory(0, True) runs and the document is marked as changed whatever IndexOf was.
        PageMemory(0, True)
        Guardian.ChangesOf = True

    End Sub

    ''' <summary>
    ''' Each "Show N pages" item passes its own page count to PageWorkShow.
    ''' </summary>
    Private Sub Show1PageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Show1PageToolStripMenuItem.Click
        On Error Resume Next
        PageWorkShow(1)
    End Sub

    Private Sub Show2PagesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Show2PagesToolStripMenuItem.Click
        On Error Resume Next
        PageWorkShow(2)
    End Sub

    Private Sub Show3PagesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Show3PagesToolStripMenuItem.Click
        On Error Resume Next
        PageWorkShow(3)
    End Sub

    Private Sub Show4PagesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Show4PagesToolStripMenuItem.Click
        On Error Resume Next
        PageWorkShow(4)
    End Sub

    Private Sub Show5PagesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Show5PagesToolStripMenuItem.Click
        On Error Resume Next
        PageWorkShow(5)
    End Sub

    Private Sub Show6PagesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Show6PagesToolStripMenuItem.Click
        On Error Resume Next
        PageWorkShow(6)
    End Sub

    Private Sub PageCopyContentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PageCopyContentToolStripMenuItem.Click
        On Error Resume Next
        Guardian.PageCopyContent()
    End Sub

    ''' <summary>
    ''' The paste passes the current PageIndex and Guardian.CommandFileName to PagePasteContent.
    ''' </summary>
    Private Sub PagePasteContentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PagePasteContentToolStripMenuItem.Click
        On Error Resume Next
        Guardian.PagePasteContent(PageIndex, Guardian.CommandFileName)
    End Sub

End Class
