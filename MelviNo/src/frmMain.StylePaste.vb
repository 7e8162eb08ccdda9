' Copies a saved set of drawing-style settings onto the selected object and onto other objects
' whose type code appears in CheckString, and on request adds the selected object to a variant
' list. StylePasteSettings reads "Key = Value" lines from a temp-folder file into the form's
' shared style fields and labels. It then calls CurrentSet, ImageToColor and StyleChange to apply
' those fields. Both routines run under On Error Resume Next, so a malformed line or missing field
' skips that statement instead of stopping the routine.
Imports System.IO

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "Public Variables Declaration"

    'Efek Efek

    'Handling Thread Code/Sync Color

#End Region

#Region "Ordinary Code Private Variables Declaration"

#End Region

#Region "Update Panel Status"

    ''' <summary>
    ''' Inserts the selected object's record into UStyle1's variant list just after the current
    ''' variant index.
    ''' </summary>
    Private Sub EditInVariantToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditInVariantToolStripMenuItem.Click

        On Error Resume Next
        ' Returns at once when CheckObjectSelected reports no usable selection.
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        ' An empty variant list is left untouched.
        If UStyle1.VariantBase.Count = 0 Then
        Else
            Dim TheVariant As Integer
            TheVariant = MsgBox(mLang.I10280A, MsgBoxStyle.Question + MsgBoxStyle.YesNo, ApplicationTitle)
            ' MsgBox returns 6 for Yes, and any other answer changes nothing.
            If TheVariant = 6 Then
                Dim KeyName As String
                KeyName = ObjectBase(SelectedOf)
                With UStyle1
                    ' Inserting at VariantIndex + 1 places the record right after the current
                    ' entry, so with VariantIndex 2 it goes in at position 3.
                    .VariantAdd(KeyName, .VariantIndex + 1)
                    ' The file is saved before UpdatePanel, so the stored list matches what the
                    ' panel shows.
                    .VariantSave(.VariantFile)
                    .UpdatePanel(.VariantBase.Count)
                End With
            End If
        End If

    End Sub

#End Region

#Region "Style Copy/Paste"

    Public Sub StylePasteSettings()

        'Proses Pemindahan Settings Template

        On Error Resume Next

        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select

        ' WorkingStyle is a busy flag. A second call during a paste returns immediately, and the
        ' flag is cleared again near the end of this routine.
        Select Case WorkingStyle
            Case Is = True : Exit Sub
            Case Else : WorkingStyle = True
        End Select

        ' The undo point is taken before any field changes so the pre-paste state can be restored,
        ' and ChangesOf marks the document modified.
        UndoPoint()
        ChangesOf = True
        Dim Ndx As Integer
        ' ColorIndex is held at -99 while pasting and restored from Ndx afterward.
        Ndx = ColorIndex
        ColorIndex = -99
        Dim fileNameF As String
        fileNameF = System.IO.Path.GetTempPath & "\XCST78F.dat"
        ' GetTempPath normally ends in a backslash, so the concatenation gives a doubled separator
        ' that this Replace collapses.
        fileNameF = Replace(fileNameF, "\\", "\")
        Dim FNF As String
        Dim FSF As String
        ' Without the file, the current field values are applied unchanged.
        If File.Exists(fileNameF) = True Then
            FSF = FreeFile()
            FileOpen(FSF, fileNameF, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
            While Not (EOF(FSF))
                FNF = LineInput(FSF)
                ' "EdgeWidth = 3" splits into key "EdgeWidth" and value "3". A line without " = "
                ' has no GH(1), and its assignment is skipped by the error handler.
                Dim GH As Object() = Split(FNF, " = ")
                Select Case GH(0)
                    Case Is = "DrawCode" : DrawCode = GH(1)
                    Case Is = "FlowStyle" : FlowStyle = GH(1)
                    Case Is = "GradientStyle" : GradientStyle = GH(1)
                    Case Is = "DashOfStyle" : DashOfStyle = GH(1)
                    Case Is = "EdgeStyle" : EdgeStyle = GH(1)
                    Case Is = "EdgeWidth" : EdgeWidth = GH(1)
                    Case Is = "FlattenStyle" : FlattenStyle = GH(1) : LSFL.Text = FlattenStyle
                    Case Is = "BlendStyle" : BlendStyle = GH(1)
                    Case Is = "ShadowStyle" : ShadowStyle = GH(1)
                    Case Is = "ShadowWidth" : ShadowWidth = GH(1)
                    Case Is = "ShadowCode" : ShadowCode = GH(1)
                    Case Is = "SigmaBellOf" : SigmaBellOf = GH(1)
                    Case Is = "SmoothStyle" : SmoothStyle = GH(1)
                    Case Is = "SmoothCode" : SmoothCode = GH(1)
                    Case Is = "SmoothBell" : SmoothBell = GH(1)
                    Case Is = "GlowStyle" : GlowStyle = GH(1)
                    Case Is = "GlowValue" : GlowValue = GH(1)
                    Case Is = "RotateStyle" : RotateStyle = GH(1)
                    Case Is = "SurroundShadows" : SurroundShadows = GH(1)
                    Case Is = "InsertOf" : InsertOf = GH(1)
                    Case Is = "FillObjectWithText" : TextFillObject = GH(1)
                    Case Is = "TextMethods" : TextMethods = GH(1)
                    Case Is = "FillMode" : FillMode = GH(1)
                    ' Reflection carries five comma-separated parts: three label values, then
                    ' ReflectionCode and ReflectionOwn.
                    Case Is = "Reflection"
                        Dim jp As String() = Split(GH(1), ",")
                        LCRX.Text = jp(0)
                        LCRY.Text = jp(1)
                        LCRF.Text = jp(2)
                        ReflectionCode = jp(3)
                        ReflectionOwn = jp(4)
                    Case Is = "ShearValues"
                        Dim jp As String() = Split(GH(1), ",")
                        ShearValueX = jp(0)
                        ShearValueY = jp(1)
                        ' Shear is stored offset by 100 and shown without it, so a stored 130
                        ' displays as 30.
                        LSEA.Text = ShearValueX - 100
                        LSEB.Text = ShearValueY - 100
                    ' Pen lines hold "A, R, G, B, width", so "255, 0, 128, 0, 2" gives an opaque
                    ' green pen two units wide.
                    Case Is = "aColor"
                        Dim jp As String() = Split(GH(1), ", ")
                        aColor = New Pen(Color.FromArgb(jp(0), jp(1), jp(2), jp(3)), jp(4))
                    Case Is = "bColor"
                        Dim jp As String() = Split(GH(1), ", ")
                        bColor = New Pen(Color.FromArgb(jp(0), jp(1), jp(2), jp(3)), jp(4))
                    Case Is = "cColor"
                        Dim jp As String() = Split(GH(1), ", ")
                        cColor = New Pen(Color.FromArgb(jp(0), jp(1), jp(2), jp(3)), jp(4))
                    Case Is = "dColor"
                        Dim jp As String() = Split(GH(1), ", ")
                        dColor = New Pen(Color.FromArgb(jp(0), jp(1), jp(2), jp(3)), jp(4))
                    Case Is = "eColor"
                        Dim jp As String() = Split(GH(1), ", ")
                        eColor = New Pen(Color.FromArgb(jp(0), jp(1), jp(2), jp(3)), jp(4))
                    Case Is = "fColor"
                        Dim jp As String() = Split(GH(1), ", ")
                        fColor = New Pen(Color.FromArgb(jp(0), jp(1), jp(2), jp(3)), jp(4))
                    Case Is = "gColor"
                        Dim jp As String() = Split(GH(1), ", ")
                        gColor = New Pen(Color.FromArgb(jp(0), jp(1), jp(2), jp(3)), jp(4))
                    Case Is = "hColor"
                        Dim jp As String() = Split(GH(1), ", ")
                        hColor = New Pen(Color.FromArgb(jp(0), jp(1), jp(2), jp(3)), jp(4))
                    Case Is = "iColor"
                        Dim jp As String() = Split(GH(1), ", ")
                        iColor = New Pen(Color.FromArgb(jp(0), jp(1), jp(2), jp(3)), jp(4))
                    Case Is = "jColor"
                        Dim jp As String() = Split(GH(1), ", ")
                        jColor = New Pen(Color.FromArgb(jp(0), jp(1), jp(2), jp(3)), jp(4))
                    Case Is = "kColor"
                        Dim jp As String() = Split(GH(1), ", ")
                        kColor = New Pen(Color.FromArgb(jp(0), jp(1), jp(2), jp(3)), jp(4))
                    Case Is = "lColor"
                        Dim jp As String() = Split(GH(1), ", ")
                        lColor = New Pen(Color.FromArgb(jp(0), jp(1), jp(2), jp(3)), jp(4))
                    Case Is = "mColor"
                        Dim jp As String() = Split(GH(1), ", ")
                        mColor = New Pen(Color.FromArgb(jp(0), jp(1), jp(2), jp(3)), jp(4))
                    Case Is = "nColor"
                        Dim jp As String() = Split(GH(1), ", ")
                        nColor = New Pen(Color.FromArgb(jp(0), jp(1), jp(2), jp(3)), jp(4))
                    Case Is = "HatchBrushCode" : HatchBrushCode = GH(1)
                    ' The TextureObject and ImageObject keys are matched, but their values are not
                    ' read.
                    Case Is = "TextureObject"
                    Case Is = "TextureCode" : TextureCode = GH(1)
                    Case Is = "ImageObject"
                End Select
            End While
            FileClose(FSF)
        End If
        CurrentSet(SelectedOf)
        Dim NextString As String
        NextString = ObjectBase(SelectedOf)
        Dim mType As String()
        ' A CheckString containing commas is kept as it is. Otherwise it becomes the selected
        ' object's type code, so the scan below collects objects of that type.
        If CheckString.Contains(",") Then
        Else
            mType = Split(ObjectBase(SelectedOf), "|")
            CheckString = mType(0)
        End If
        Dim StorList As New ArrayList
        StorList.Clear()
        For a = 0 To ObjectBase.Count - 1
            mType = Split(ObjectBase(a), "|")
            Dim mCode As String = mType(0)
            ' This is a substring test, so an object is collected whenever its type code occurs
            ' anywhere in CheckString.
            Dim bool As Boolean = CheckString.Contains(mCode)
            Select Case bool
                Case Is = True
                    ' The index and record are joined around "-(IndexOf)-" and split apart again
                    ' in the StyleChange loop.
                    StorList.Add(a & "-(IndexOf)-" & ObjectBase(a))
                Case Else
            End Select
        Next
        ' Field 2 of the selected record is its object code. Code "8000" has the pasted colour
        ' passed through ImageToColor.
        mType = Split(ObjectBase(SelectedOf), "|")
        Dim ObjectCode As String = mType(2)
        Select Case ObjectCode
            Case Is = "8000"
                ' The alpha is kept apart and the pen is rebuilt opaque with width 1, so
                ' ImageToColor gets the colour and the transparency as separate arguments.
                Dim PasteAlpha As Byte = aColor.Color.A
                aColor = New Pen(Color.FromArgb(255, aColor.Color.R, aColor.Color.G, aColor.Color.B), 1)
                UStyle1.ImageToColor(aColor, SelectedOf, PasteAlpha, False)
            Case Else
        End Select
        Dim Jmlh As Integer
        Jmlh = StorList.Count
        ' With zero or one collected object, StyleChange is never called. From two upward, every
        ' collected object is passed to it, including the selected one when its code matches.
        Select Case Jmlh
            Case Is = 0, 1
            Case Else
                For Each J As String In StorList
                    Dim Jp As String() = Split(J, "-(IndexOf)-")
                    StyleChange(Jp(0), Jp(1), NextString)
                Next
        End Select
        ColorIndex = Ndx
        WorkingStyle = False

        ' TmTech is started with a 10 ms interval once the paste has finished.
        TmTech.Interval = 10
        TmTech.Enabled = True

    End Sub

#End Region

End Class
