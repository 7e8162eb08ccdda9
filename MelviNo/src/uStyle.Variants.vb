Imports System.IO

Partial Public Class uStyle
    Inherits System.Windows.Forms.UserControl

#Region "Variants"

    ''' <summary>
    ''' Puts the object record RecordOf into the variant list so that it becomes tile IndexOf
    ''' (0-based); -1, or an index past the end, appends it. VariantImages gets its preview at the
    ''' same place, so item n of both Collections is variant n.
    ''' </summary>
    Public Sub VariantAdd(ByVal RecordOf As String, ByVal IndexOf As Integer)
        On Error Resume Next
        Select Case IndexOf
            Case 0 To VariantBase.Count - 1
                VariantBase.Add(RecordOf, , IndexOf + 1)
                VariantImages.Add(VariantPreview(RecordOf), , IndexOf + 1)
            Case Else
                VariantBase.Add(RecordOf)
                VariantImages.Add(VariantPreview(RecordOf))
        End Select
    End Sub

    ''' <summary>
    ''' Writes the variant list to a style file: a Version record, then one Variant record per
    ''' variant, each as Key&lt;Value&gt;value&lt;/Value&gt; on its own line. A bare file name is a
    ''' file of Plug-ins\Effects, as LoadStyle resolves it; a path is used as it stands.
    ''' </summary>
    Public Sub VariantSave(ByVal FileName As String)
        On Error Resume Next
        Select Case Path.GetFileName(FileName)
            Case FileName : FileName = Application.StartupPath & "\Plug-ins\Effects\" & FileName
        End Select
        Dim StyleText As String = "Version<Value>" & VariantVersion & "</Value>" & vbCrLf
        For Each RecordOf As String In VariantBase
            StyleText &= "Variant<Value>" & RecordOf & "</Value>" & vbCrLf
        Next
        File.WriteAllText(FileName, StyleText)
    End Sub

    ''' <summary>
    ''' Reads a style file written by VariantSave into VariantBase and VariantImages. The text is
    ''' split on the closing tags, not on line ends, so a variant whose text field holds a line
    ''' break stays whole. A file older than VariantVersion sets VariantUpgrade.
    ''' </summary>
    Private Sub VariantOpen(ByVal FileName As String)
        On Error Resume Next
        VariantBase.Clear()
        VariantImages.Clear()
        VariantUpgrade = False
        Dim StyleList() As String = Split(File.ReadAllText(FileName), "</Value>")
        For Each ItemOf As String In StyleList
            Dim StyleData() As String = Split(ItemOf, "<Value>")
            Dim KeyOf As String = LCase(Trim(Replace(Replace(StyleData(0), vbCr, ""), vbLf, "")))
            Select Case KeyOf
                Case LCase("Version")
                    Select Case StyleData(1)
                        Case Is < VariantVersion : VariantUpgrade = True
                    End Select
                Case LCase("Variant")
                    VariantBase.Add(StyleData(1))
                    VariantImages.Add(VariantPreview(StyleData(1)))
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Takes variant IndexOf (1-based) and its preview out of the list, clears the selection and
    ''' writes the list back to its style file, as adding and clearing do.
    ''' </summary>
    Private Sub VariantRemove(ByVal IndexOf As Integer)
        On Error Resume Next
        VariantBase.Remove(IndexOf)
        VariantImages.Remove(IndexOf)
        BodyIndex = -1
        VariantIndex = -1
        ItemName()
        VariantSave(VariantFile)
        UpdatePanel(VariantBase.Count)
    End Sub

    ''' <summary>
    ''' Gives object IndexOf the style of the variant record VariantKey, merged by VariantSettings.
    ''' </summary>
    Private Sub VariantObject(ByVal IndexOf As Integer, ByVal VariantKey As String, ByVal UseTextSheets As Boolean, ByVal KeepShapeStyle As Boolean, ByVal KeepPenSize As Boolean)
        On Error Resume Next
        Guardian.ObjectEdit(IndexOf, CStr(VariantSettings(CStr(Guardian.ObjectBase(IndexOf)), VariantKey, UseTextSheets, KeepShapeStyle, KeepPenSize)), True)
    End Sub

    ''' <summary>
    ''' The 50 x 50 picture a style-view tile shows: the variant's own shape, drawn small within
    ''' the part of the tile above its number.
    ''' </summary>
    Private Function VariantPreview(ByVal RecordOf As String) As Bitmap
        On Error Resume Next
        Dim PreviewOf As New Bitmap(50, 50)
        Dim g As Graphics = Graphics.FromImage(PreviewOf)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Guardian.DrawObject(g, CStr(Guardian.LayoutLocationChange(RecordOf, 5, 5, 28, 28)), False, False)
        g.Dispose()
        Return PreviewOf
    End Function

    ''' <summary>
    ''' pVariant shows the preview of the selected variant, framed as the selected tile is.
    ''' </summary>
    Private Sub pVariant_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pVariant.Paint
        On Error Resume Next
        Select Case BodyIndex
            Case -1 : Exit Sub
        End Select
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.DrawImage(VariantImages(BodyIndex + 1), 1, 1, 50, 50)
        DrawRoundEdged(e.Graphics, False, False, New Pen(Color.FromArgb(254, 184, 10)), 1, 1, sender.Width - 2, sender.Height - 2, 6)
    End Sub

#End Region

    ''' <summary>
    ''' Paints a round colour box: the control's BackColor, drawn opaque, inside a ring of its
    ''' parent's colour and a frmMain.LineColor outline. The colour boxes of frmSurround, frmImage,
    ''' frmText and frmTexture use it too.
    ''' </summary>
    Public Shared Sub DrawColorBox(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' The parent colour first covers the box, one pixel past each edge, so only the circle
        ' shows.
        Dim BoxColor As New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
        e.Graphics.FillRectangle(BoxColor.Brush, -1, -1, sender.Width + 2, sender.Height + 2)
        BoxColor = New Pen(Color.FromArgb(sender.BackColor.R, sender.BackColor.G, sender.BackColor.B))
        e.Graphics.FillEllipse(BoxColor.Brush, 2, 2, sender.Width - 5, sender.Height - 5)
        BoxColor = New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
        e.Graphics.DrawEllipse(BoxColor, 1, 1, sender.Width - 3, sender.Height - 3)
        e.Graphics.DrawEllipse(frmMain.LineColor, 0, 0, sender.Width - 1, sender.Height - 1)
    End Sub

End Class
