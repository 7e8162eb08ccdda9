' Menu handlers that copy the selected drawing object's style, colors or both into a shared
' temporary text file, paste a style back, or store the object as a variant. Each copy handler
' reads the selected object's record from Guardian.ObjectBase, splits it on "|" and picks fields
' by their position. It writes one "Name = value" line per chosen field to the same file in the
' temp folder, so each copy replaces whatever the previous copy wrote. Every handler runs under On
' Error Resume Next, so a failing step is skipped silently rather than reported.
Option Explicit On

Imports System.IO
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Drawing.Text

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm


    ''' <summary>
    ''' Copies the style fields only, without colors. The text is built in memory and written in a
    ''' single step at the end, so a failed selection check leaves the temp file from an earlier
    ''' copy untouched.
    ''' </summary>
    Private Sub CopyOnlyStyleToolStripMenuItem_Click(sender As Object, e As EventArgs) _
            Handles CopyOnlyStyleToolStripMenuItem.Click
        ' Holds the number returned by FreeFile as text; it is converted back with CInt for each
        ' file call.
        Dim FNUMS As String
        Dim FNAME As String

        Dim strTmp As String
        ' Any error from here on, such as a short record or a file that cannot be written, skips
        ' just the failing statement and the handler carries on.
        On Error Resume Next

        ' Only a False result aborts the copy; the three flags are passed exactly as the other
        ' handlers in this file pass them.
        Select Case CheckObjectSelected(True, False, False)
            Case False
                Exit Sub
        End Select

        ' Starts empty, so if no listed index is reached the file receives only the line break
        ' that PrintLine adds.
        strTmp = ""

        ' The selected object's record is one "|"-separated string whose position decides meaning,
        ' so indices below must match the layout of ObjectBase entries; a record with fewer fields
        ' simply never reaches the higher cases.
        Dim objBase() As String = Split(CStr(Guardian.ObjectBase(Guardian.SelectedOf)), "|")

        Dim kx As Integer
        Dim aObjStyle As String
        ' Walks every field, but only the indices named in the Select produce output. For example,
        ' a record whose field 1 is "3" adds the line "DrawCode = 3".
        For kx = 0 To UBound(objBase)
            aObjStyle = objBase(kx)

            Select Case kx
                Case 1 'DrawCode
                    strTmp = strTmp & "DrawCode = " & aObjStyle & vbCrLf
                Case 9 'FlowStyle
                    strTmp = strTmp & "FlowStyle = " & aObjStyle & vbCrLf
                ' Field 18 packs seventeen values separated by commas, and each one gets its own
                ' line. If it holds fewer than seventeen parts, the index error skips the whole
                ' assignment, so none of these seventeen lines is written.
                Case 18 'GradientStyle,DashOfStyle,EdgeStyle,EdgeWidth,FlattenStyle,BlendStyle,ShadowStyle,ShadowWidth,ShadowCode,SigmaBellOf,SmoothStyle,SmoothCode,SmoothBell,AlignmentOf,GlowStyle,GlowValue,RotateStyle
                    ' Example: a field 18 of "2,0,1,..." yields "GradientStyle = 2", "DashOfStyle
                    ' = 0", "EdgeStyle = 1" and so on in the order shown.
                    Dim aValueOf() As String = Split(objBase(kx), ",")
                    strTmp = strTmp & "GradientStyle = " & aValueOf(0) & vbCrLf _
                                    & "DashOfStyle = " & aValueOf(1) & vbCrLf _
                                    & "EdgeStyle = " & aValueOf(2) & vbCrLf _
                                    & "EdgeWidth = " & aValueOf(3) & vbCrLf _
                                    & "FlattenStyle = " & aValueOf(4) & vbCrLf _
                                    & "BlendStyle = " & aValueOf(5) & vbCrLf _
                                    & "ShadowStyle = " & aValueOf(6) & vbCrLf _
                                    & "ShadowWidth = " & aValueOf(7) & vbCrLf _
                                    & "ShadowCode = " & aValueOf(8) & vbCrLf _
                                    & "SigmaBellOf = " & aValueOf(9) & vbCrLf _
                                    & "SmoothStyle = " & aValueOf(10) & vbCrLf _
                                    & "SmoothCode = " & aValueOf(11) & vbCrLf _
                                    & "SmoothBell = " & aValueOf(12) & vbCrLf _
                                    & "AlignmentOf = " & aValueOf(13) & vbCrLf _
                                    & "GlowStyle = " & aValueOf(14) & vbCrLf _
                                    & "GlowValue = " & aValueOf(15) & vbCrLf _
                                    & "RotateStyle = " & aValueOf(16) & vbCrLf
                Case 19 'SurroundShadows
                    strTmp = strTmp & "SurroundShadows = " & aObjStyle & vbCrLf
                Case 29 'TextMethods
                    strTmp = strTmp & "TextMethods = " & aObjStyle & vbCrLf
                Case 32 'InsertOf
                    strTmp = strTmp & "InsertOf = " & aObjStyle & vbCrLf
                Case 35 'FillObjectWithText
                    strTmp = strTmp & "FillObjectWithText = " & aObjStyle & vbCrLf
                Case 36 'FillMode
                    strTmp = strTmp & "FillMode = " & aObjStyle & vbCrLf
                Case 40 'Reflection
                    strTmp = strTmp & "Reflection = " & aObjStyle & vbCrLf
                Case 41 'ShearValues
                    strTmp = strTmp & "ShearValues = " & aObjStyle & vbCrLf
                Case 62 'HatchBrushCode
                    strTmp = strTmp & "HatchBrushCode = " & aObjStyle & vbCrLf
                Case 63 'SunBurstCode
                    strTmp = strTmp & "SunBurstCode = " & aObjStyle & vbCrLf
                Case 65 'TextureObject
                    strTmp = strTmp & "TextureObject = " & aObjStyle & vbCrLf
                Case 66 'TextureCode
                    strTmp = strTmp & "TextureCode = " & aObjStyle & vbCrLf
                Case 70 'ImageObject
                    strTmp = strTmp & "ImageObject = " & aObjStyle & vbCrLf
            End Select
        Next

        'SAVE COLOR
        FNAME = Path.GetTempPath & "\XCST78F.dat"
        ' GetTempPath usually ends with a backslash, so joining it with "\XCST78F.dat" produces a
        ' doubled separator that this replacement collapses.
        FNAME = Replace(FNAME, "\\", "\")
        ' Removes the previous copy so the file holds only this copy's lines.
        If File.Exists(FNAME) Then File.Delete(FNAME)
        FNUMS = FreeFile()
        FileOpen(CInt(FNUMS), FNAME, OpenMode.Output)
        ' PrintLine adds its own line break after strTmp, which already ends in vbCrLf, so the
        ' file ends with an empty line.
        PrintLine(CInt(FNUMS), strTmp)
        FileClose(CInt(FNUMS))
    End Sub

    ''' <summary>
    ''' Copies the same style fields as the style-only handler plus the color entries, into the same
    ''' temporary file.
    ''' </summary>
    Private Sub CopyStyleColorToolStripMenuItem_Click(sender As Object, e As EventArgs) _
            Handles CopyStyleColorToolStripMenuItem.Click
        Dim FNAME As String
        Dim FNUMS As String
        Dim strTmp As String

        On Error Resume Next

        Select Case CheckObjectSelected(True, False, False)
            Case False
                Exit Sub
        End Select

        strTmp = ""

        ' Same positional record as in the other copy handlers; indices 45 and up are reached only
        ' when the record has that many fields.
        Dim objBase() As String = Split(CStr(Guardian.ObjectBase(Guardian.SelectedOf)), "|")

        ' Iterating by index keeps the output in field order: DrawCode first, then the style
        ' lines, the colors and finally the image fields.
        For kx As Integer = 0 To UBound(objBase)
            Dim aObjStyle As String = objBase(kx)

            Select Case kx
                Case 1 'DrawCode
                    strTmp = strTmp & "DrawCode = " & aObjStyle & vbCrLf
                Case 9 'FlowStyle
                    strTmp = strTmp & "FlowStyle = " & aObjStyle & vbCrLf
                Case 18 'GradientStyle,DashOfStyle,EdgeStyle,EdgeWidth,FlattenStyle,BlendStyle,ShadowStyle,ShadowWidth,ShadowCode,SigmaBellOf,SmoothStyle,SmoothCode,SmoothBell,AlignmentOf,GlowStyle,GlowValue,RotateStyle
                    Dim aValueOf() As String = Split(objBase(kx), ",")
                    strTmp = strTmp & "GradientStyle = " & aValueOf(0) & vbCrLf _
                                    & "DashOfStyle = " & aValueOf(1) & vbCrLf _
                                    & "EdgeStyle = " & aValueOf(2) & vbCrLf _
                                    & "EdgeWidth = " & aValueOf(3) & vbCrLf _
                                    & "FlattenStyle = " & aValueOf(4) & vbCrLf _
                                    & "BlendStyle = " & aValueOf(5) & vbCrLf _
                                    & "ShadowStyle = " & aValueOf(6) & vbCrLf _
                                    & "ShadowWidth = " & aValueOf(7) & vbCrLf _
                                    & "ShadowCode = " & aValueOf(8) & vbCrLf _
                                    & "SigmaBellOf = " & aValueOf(9) & vbCrLf _
                                    & "SmoothStyle = " & aValueOf(10) & vbCrLf _
                                    & "SmoothCode = " & aValueOf(11) & vbCrLf _
                                    & "SmoothBell = " & aValueOf(12) & vbCrLf _
                                    & "AlignmentOf = " & aValueOf(13) & vbCrLf _
                                    & "GlowStyle = " & aValueOf(14) & vbCrLf _
                                    & "GlowValue = " & aValueOf(15) & vbCrLf _
                                    & "RotateStyle = " & aValueOf(16) & vbCrLf
                Case 19 'SurroundShadows
                    strTmp = strTmp & "SurroundShadows = " & aObjStyle & vbCrLf
                Case 29 'TextMethods
                    strTmp = strTmp & "TextMethods = " & aObjStyle & vbCrLf
                Case 32 'InsertOf
                    strTmp = strTmp & "InsertOf = " & aObjStyle & vbCrLf
                Case 35 'FillObjectWithText
                    strTmp = strTmp & "FillObjectWithText = " & aObjStyle & vbCrLf
                Case 36 'FillMode
                    strTmp = strTmp & "FillMode = " & aObjStyle & vbCrLf
                Case 40 'Reflection
                    strTmp = strTmp & "Reflection = " & aObjStyle & vbCrLf
                Case 41 'ShearValues
                    strTmp = strTmp & "ShearValues = " & aObjStyle & vbCrLf

                ' For the color indices the field text itself is not written; the value comes from
                ' the form's own aColor to nColor objects, read through their Color and Width. The
                ' index only decides whether a line is written. Example: aColor with alpha 255,
                ' red 10, green 20, blue 30 and width 2 gives "aColor = 255, 10, 20, 30, 2".
                Case 45 '45 to 61=Color
                    strTmp = strTmp & "aColor = " & aColor.Color.A & ", " & aColor.Color.R & ", " &
                             aColor.Color.G & ", " & aColor.Color.B & ", " & aColor.Width & vbCrLf
                Case 46 'Color
                    strTmp = strTmp & "bColor = " & bColor.Color.A & ", " & bColor.Color.R & ", " &
                             bColor.Color.G & ", " & bColor.Color.B & ", " & bColor.Width & vbCrLf
                Case 47 'Color
                    strTmp = strTmp & "cColor = " & cColor.Color.A & ", " & cColor.Color.R & ", " &
                             cColor.Color.G & ", " & cColor.Color.B & ", " & cColor.Width & vbCrLf
                Case 48 'Color
                    strTmp = strTmp & "dColor = " & dColor.Color.A & ", " & dColor.Color.R & ", " &
                             dColor.Color.G & ", " & dColor.Color.B & ", " & dColor.Width & vbCrLf
                Case 49 'Color
                    strTmp = strTmp & "eColor = " & eColor.Color.A & ", " & eColor.Color.R & ", " &
                             eColor.Color.G & ", " & eColor.Color.B & ", " & eColor.Width & vbCrLf
                Case 50 'Color
                    strTmp = strTmp & "fColor = " & fColor.Color.A & ", " & fColor.Color.R & ", " &
                             fColor.Color.G & ", " & fColor.Color.B & ", " & fColor.Width & vbCrLf
                Case 51 'Color
                    strTmp = strTmp & "gColor = " & gColor.Color.A & ", " & gColor.Color.R & ", " &
                             gColor.Color.G & ", " & gColor.Color.B & ", " & gColor.Width & vbCrLf
                Case 52 'Color
                    strTmp = strTmp & "hColor = " & hColor.Color.A & ", " & hColor.Color.R & ", " &
                             hColor.Color.G & ", " & hColor.Color.B & ", " & hColor.Width & vbCrLf
                Case 53 'Color
                    strTmp = strTmp & "iColor = " & iColor.Color.A & ", " & iColor.Color.R & ", " &
                             iColor.Color.G & ", " & iColor.Color.B & ", " & iColor.Width & vbCrLf
                Case 54 'Color
                    strTmp = strTmp & "jColor = " & jColor.Color.A & ", " & jColor.Color.R & ", " &
                             jColor.Color.G & ", " & jColor.Color.B & ", " & jColor.Width & vbCrLf
                Case 55 'Color
                    strTmp = strTmp & "kColor = " & kColor.Color.A & ", " & kColor.Color.R & ", " &
                             kColor.Color.G & ", " & kColor.Color.B & ", " & kColor.Width & vbCrLf
                Case 56 'Color
                    strTmp = strTmp & "lColor = " & lColor.Color.A & ", " & lColor.Color.R & ", " &
                             lColor.Color.G & ", " & lColor.Color.B & ", " & lColor.Width & vbCrLf
                ' Indices 57 and 58 produce no line, so mColor belongs to index 59 rather than 57;
                ' keep this mapping in step with CopyOnlyColors.
                Case 59 'Color
                    strTmp = strTmp & "mColor = " & mColor.Color.A & ", " & mColor.Color.R & ", " &
                             mColor.Color.G & ", " & mColor.Color.B & ", " & mColor.Width & vbCrLf
                Case 60 'Color
                    strTmp = strTmp & "nColor = " & nColor.Color.A & ", " & nColor.Color.R & ", " &
                             nColor.Color.G & ", " & nColor.Color.B & ", " & nColor.Width & vbCrLf


                ' Index 61 produces no line either, so the listing moves on from nColor at 60
                ' straight to the hatch brush field at 62.
                Case 62 'HatchBrushCode
                    strTmp = strTmp & "HatchBrushCode = " & aObjStyle & vbCrLf
                Case 63 'SunBurstCode
                    strTmp = strTmp & "SunBurstCode = " & aObjStyle & vbCrLf
                Case 65 'TextureObject
                    strTmp = strTmp & "TextureObject = " & aObjStyle & vbCrLf
                Case 66 'TextureCode
                    strTmp = strTmp & "TextureCode = " & aObjStyle & vbCrLf
                Case 70 'ImageObject
                    strTmp = strTmp & "ImageObject = " & aObjStyle & vbCrLf


            End Select
        Next

        'SAVE COLOR
        FNAME = Path.GetTempPath & "\XCST78F.dat"
        FNAME = Replace(FNAME, "\\", "\")
        ' Deleting first means a smaller copy leaves no trailing lines from a larger earlier copy.
        If File.Exists(FNAME) = True Then File.Delete(FNAME)
        FNUMS = FreeFile()

        FileOpen(CInt(FNUMS), FNAME, OpenMode.Output)
        PrintLine(CInt(FNUMS), strTmp)
        FileClose(CInt(FNUMS))
    End Sub

    ''' <summary>
    ''' Writes only the fourteen color lines, at indices 45 to 56, 59 and 60, using the same format
    ''' as the combined copy. The record is split only so that its length decides which color lines
    ''' appear; the field text itself is never written.
    ''' </summary>
    Private Sub CopyOnlyColorsToolStripMenuItem_Click(sender As Object, e As EventArgs) _
            Handles CopyOnlyColorsToolStripMenuItem.Click
        Dim FNAME As String
        Dim FNUMS As String
        Dim strTmp As String

        On Error Resume Next

        Select Case CheckObjectSelected(True, False, False)
            Case False
                Exit Sub
        End Select

        strTmp = ""

        Dim objBase() As String = Split(CStr(Guardian.ObjectBase(Guardian.SelectedOf)), "|")

        ' A record shorter than 46 fields produces no color line at all, and the file is then
        ' written with just a line break.
        For kx As Integer = 0 To UBound(objBase)
            Dim aObjStyle As String = objBase(kx)

            Select Case kx
                ' As in the combined copy, the values come from the form's aColor to nColor
                ' objects and not from objBase, so they reflect those objects' current state.
                Case 45 '45 to 61=Color
                    strTmp = strTmp & "aColor = " & aColor.Color.A & ", " & aColor.Color.R & ", " &
                             aColor.Color.G & ", " & aColor.Color.B & ", " & aColor.Width & vbCrLf
                Case 46 'Color
                    strTmp = strTmp & "bColor = " & bColor.Color.A & ", " & bColor.Color.R & ", " &
                             bColor.Color.G & ", " & bColor.Color.B & ", " & bColor.Width & vbCrLf
                Case 47 'Color
                    strTmp = strTmp & "cColor = " & cColor.Color.A & ", " & cColor.Color.R & ", " &
                             cColor.Color.G & ", " & cColor.Color.B & ", " & cColor.Width & vbCrLf
                Case 48 'Color
                    strTmp = strTmp & "dColor = " & dColor.Color.A & ", " & dColor.Color.R & ", " &
                             dColor.Color.G & ", " & dColor.Color.B & ", " & dColor.Width & vbCrLf
                Case 49 'Color
                    strTmp = strTmp & "eColor = " & eColor.Color.A & ", " & eColor.Color.R & ", " &
                             eColor.Color.G & ", " & eColor.Color.B & ", " & eColor.Width & vbCrLf
                Case 50 'Color
                    strTmp = strTmp & "fColor = " & fColor.Color.A & ", " & fColor.Color.R & ", " &
                             fColor.Color.G & ", " & fColor.Color.B & ", " & fColor.Width & vbCrLf
                Case 51 'Color
                    strTmp = strTmp & "gColor = " & gColor.Color.A & ", " & gColor.Color.R & ", " &
                             gColor.Color.G & ", " & gColor.Color.B & ", " & gColor.Width & vbCrLf
                Case 52 'Color
                    strTmp = strTmp & "hColor = " & hColor.Color.A & ", " & hColor.Color.R & ", " &
                             hColor.Color.G & ", " & hColor.Color.B & ", " & hColor.Width & vbCrLf
                Case 53 'Color
                    strTmp = strTmp & "iColor = " & iColor.Color.A & ", " & iColor.Color.R & ", " &
                             iColor.Color.G & ", " & iColor.Color.B & ", " & iColor.Width & vbCrLf
                Case 54 'Color
                    strTmp = strTmp & "jColor = " & jColor.Color.A & ", " & jColor.Color.R & ", " &
                             jColor.Color.G & ", " & jColor.Color.B & ", " & jColor.Width & vbCrLf
                Case 55 'Color
                    strTmp = strTmp & "kColor = " & kColor.Color.A & ", " & kColor.Color.R & ", " &
                             kColor.Color.G & ", " & kColor.Color.B & ", " & kColor.Width & vbCrLf
                Case 56 'Color
                    strTmp = strTmp & "lColor = " & lColor.Color.A & ", " & lColor.Color.R & ", " &
                             lColor.Color.G & ", " & lColor.Color.B & ", " & lColor.Width & vbCrLf
                Case 59 'Color
                    strTmp = strTmp & "mColor = " & mColor.Color.A & ", " & mColor.Color.R & ", " &
                             mColor.Color.G & ", " & mColor.Color.B & ", " & mColor.Width & vbCrLf
                Case 60 'Color
                    strTmp = strTmp & "nColor = " & nColor.Color.A & ", " & nColor.Color.R & ", " &
                             nColor.Color.G & ", " & nColor.Color.B & ", " & nColor.Width & vbCrLf


            End Select
        Next

        'SAVE COLOR
        FNAME = Path.GetTempPath & "\XCST78F.dat"
        ' Collapses the doubled backslash created by joining GetTempPath with a name that starts
        ' with a separator.
        FNAME = Replace(FNAME, "\\", "\")
        If File.Exists(FNAME) = True Then File.Delete(FNAME)
        FNUMS = FreeFile()

        ' Output mode creates the file and writes the text in one PrintLine call; if the open
        ' fails, the following calls are skipped under On Error Resume Next.
        FileOpen(CInt(FNUMS), FNAME, OpenMode.Output)
        PrintLine(CInt(FNUMS), strTmp)
        FileClose(CInt(FNUMS))
    End Sub

    ''' <summary>
    ''' Applies a copied style through StylePasteSettings; an error raised there goes unreported
    ''' because of the handler's error mode.
    ''' </summary>
    Private Sub PasteStyleToolStripMenuItem_Click(sender As Object, e As EventArgs) _
            Handles PasteStyleToolStripMenuItem.Click
        On Error Resume Next
        StylePasteSettings()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then adds the selected object's full record as a new variant, saves
    ''' the variant list and refreshes the panel.
    ''' </summary>
    Private Sub AddToVariantToolStripMenuItem_Click(sender As Object, e As EventArgs) _
            Handles AddToVariantToolStripMenuItem.Click
        ' Receives the MsgBox result as an integer so it can be compared with vbYes.
        Dim passwd As Integer

        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case False
                Exit Sub
        End Select

        ' Any answer other than Yes, including closing the box, leaves the variants unchanged.
        passwd = MsgBox(mLang.I10290A, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Guardian.ApplicationTitle)
        If Not passwd = vbYes Then Exit Sub

        ' The whole "|"-separated record is passed as it is, unlike the copy handlers, which pick
        ' out single fields.
        Dim objDetails = CStr(Guardian.ObjectBase(Guardian.SelectedOf))

        ' Order matters: the variant is added before the save so the file includes it, and the
        ' panel refresh receives the count after the addition.
        UStyle1.VariantAdd(objDetails, -1)
        UStyle1.VariantSave(UStyle1.VariantFile)
        UStyle1.UpdatePanel(UStyle1.VariantBase.Count)

        ' When the timer is already running it is left alone, so its interval and pending tick
        ' stay as they are.
        If TmFocus.Enabled Then Exit Sub
        ' Sets a 100 millisecond interval before the timer is enabled.
        TmFocus.Interval = 100
        TmFocus.Enabled = True
    End Sub
End Class
