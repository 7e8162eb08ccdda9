' Applies a setting taken from form controls or fields to the selected or linked objects held in
' Guardian.ObjectBase, where each entry is a "|"-separated record whose first field is the object
' id. Each routine first picks its targets by matching ids against Guardian.CheckString (the
' checked ids) or LinkObject (the linked ids), collects their ObjectBase indexes into a comma
' list, then writes one numbered field per index through Guardian.ObjectChange. The routines that
' start with a TmTech or SettingsWorking guard do nothing while the timer is running or settings
' are being loaded. RoutineUnlink and RoutineMoveStack record Guardian.UndoPoint before editing,
' and three routines restart TmTech afterwards. On Error Resume Next in every method means a
' failing statement is skipped rather than stopping the routine.
Imports System
Imports System.Drawing.Drawing2D
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.OleDb
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.Xml.XPath
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm




    ''' <summary>
    ''' Removes the checked objects from the current link group and rewrites field 38 of every
    ''' object that was in it. The objects that leave get "0", and the ones that remain get the
    ''' reduced list.
    ''' </summary>
    Public Sub RoutineUnlink()
        On Error Resume Next
        ' This guard and the next one keep the routine from running while TmTech is active or
        ' while settings are being applied.
        If TmTech.Enabled = True Then Exit Sub
        If SettingsWorking = True Then Exit Sub

        ' The undo point is taken before any field is changed, so a single undo restores the whole
        ' group as it was.
        Guardian.UndoPoint()

        Dim ExecuteCommand As Boolean = False
        Dim GetArraying As String = ""
        Dim IndexOf As Integer = 0
        ' Collects the ObjectBase index of every object whose id is in LinkObject, giving for
        ' example "0,2,4," before the trailing comma is cut.
        For Each Elementor In Guardian.ObjectBase
            Dim Parts() As String = Split(Elementor, "|")
            If Guardian.IdInList(LinkObject, Parts(0)) = False Then

            Else
                ExecuteCommand = True
                GetArraying = GetArraying & CStr(IndexOf) & ","
            End If
            IndexOf = IndexOf + 1
        Next
        If Microsoft.VisualBasic.Right(GetArraying, 1) = "," Then GetArraying = Microsoft.VisualBasic.Left(GetArraying, Len(GetArraying) - 1)
        ' If no object belongs to the link group, nothing is changed apart from the repaint at the
        ' end.
        If GetArraying = "" Then ExecuteCommand = False
        If ExecuteCommand = True Then

            Dim RemovedStack As String = LinkObject

            Dim PartsX() As String = Split(Guardian.CheckString, ",")

            For i As Integer = 0 To UBound(PartsX)

                ' Each id in Guardian.CheckString is cut out of the link list as a whole entry and
                ' the outer commas are trimmed, so LinkObject "3,5,7" with CheckString "5" gives
                ' "3,7".
                RemovedStack = Replace("," & RemovedStack & ",", "," & PartsX(i) & ",", ",")
                RemovedStack = RemovedStack.Trim(","c)

            Next
            ' If every linked id was also checked, the reduced list is empty, and the checked ids
            ' are used instead. For example, LinkObject "3,5,7" with CheckString "3,5,7" gives
            ' RemovedStack "3,5,7", and each of the three objects then gets "0".
            If RemovedStack = "" Then RemovedStack = Guardian.CheckString
            If RemovedStack <> "" Then
                Dim PartsOf() As String = Split(GetArraying, ",")
                For i As Integer = 0 To UBound(PartsOf)
                    Dim AreaFour() As String
                    AreaFour = Split(Guardian.ObjectBase(CInt(PartsOf(i))), "|")
                    ' Continuing the example above with CheckString "5": object 5 gets field 38 =
                    ' "0", objects 3 and 7 get "3,7", and LinkObject becomes "3,7".
                    Select Case Guardian.IdInList(Guardian.CheckString, AreaFour(0))
                        Case True
                            Guardian.ObjectChange(PartsOf(i), 38, "0", True)
                        Case Else
                            Guardian.ObjectChange(PartsOf(i), 38, RemovedStack, True)
                    End Select
                Next

                If RemovedStack = "" Then RemovedStack = "0"
                LinkObject = RemovedStack
            End If
        End If
        ' The view is repainted even when nothing changed.
        UView1.PTEM.Invalidate()
    End Sub
    ''' <summary>
    ''' Writes the CVIS check state into field 39 of the targets. With more than one id checked,
    ''' every matching object is a target; otherwise only Guardian.SelectedOf is.
    ''' </summary>
    Public Sub RoutineVisibleOf()
        On Error Resume Next
        If TmTech.Enabled = True Then Exit Sub
        If SettingsWorking = True Then Exit Sub
        If Guardian.SelectedOf = -1 Then Exit Sub

        VisibleOf = CVIS.Checked

        Dim ExecuteCommand As Boolean = False
        Dim GetArraying As String = ""
        Dim IndexOf As Integer = 0
        ' A comma in CheckString is the test for a multiple selection.
        Select Case Guardian.CheckString.Contains(",")
            Case True
                For Each Elementor In Guardian.ObjectBase
                    Dim Parts() As String = Split(Elementor, "|")
                    Select Case Guardian.CheckString.Contains(Parts(0))
                        Case True
                            ExecuteCommand = True
                            GetArraying = GetArraying & CStr(IndexOf) & ","
                    End Select
                    IndexOf = IndexOf + 1
                Next
            Case Else
                ExecuteCommand = True
                GetArraying = CStr(Guardian.SelectedOf) & ","

        End Select

        If Microsoft.VisualBasic.Right(GetArraying, 1) = "," Then GetArraying = Microsoft.VisualBasic.Left(GetArraying, Len(GetArraying) - 1)
        If GetArraying = "" Then ExecuteCommand = False
        If ExecuteCommand = True Then

            Dim PartsOf() As String = Split(GetArraying, ",")
            For i As Integer = 0 To UBound(PartsOf)
                Guardian.ObjectChange(PartsOf(i), 39, VisibleOf, False)
            Next
        End If

        ' Enabling TmTech also blocks these routines from running again until the timer is
        ' disabled.
        TmTech.Interval = 10
        TmTech.Enabled = True
    End Sub
    ''' <summary>
    ''' Writes the CHLC check state into field 37. Unlike RoutineVisibleOf, a single selection
    ''' inside a link group locks every object in that group, and only an unlinked single selection
    ''' changes SelectedOf alone.
    ''' </summary>
    Public Sub RoutineLock()
        On Error Resume Next
        If TmTech.Enabled = True Then Exit Sub
        If SettingsWorking = True Then Exit Sub
        If Guardian.SelectedOf = -1 Then Exit Sub

        LockObject = CHLC.Checked

        Dim ExecuteCommand As Boolean = False
        Dim GetArraying As String = ""
        Dim IndexOf As Integer = 0
        Select Case Guardian.CheckString.Contains(",")
            Case True
                For Each Elementor In Guardian.ObjectBase
                    Dim Parts() As String = Split(Elementor, "|")
                    Select Case Guardian.CheckString.Contains(Parts(0))
                        Case True
                            ExecuteCommand = True
                            GetArraying = GetArraying & CStr(IndexOf) & ","
                    End Select
                    IndexOf = IndexOf + 1
                Next
            Case Else
                ' A comma in LinkObject means the selected object belongs to a group of two or
                ' more.
                Select Case LinkObject.Contains(",")
                    Case True
                        For Each Elementor In Guardian.ObjectBase
                            Dim Parts() As String = Split(Elementor, "|")
                            Select Case LinkObject.Contains(Parts(0))
                                Case True
                                    ExecuteCommand = True
                                    GetArraying = GetArraying & CStr(IndexOf) & ","
                            End Select
                            IndexOf = IndexOf + 1
                        Next
                    Case Else
                        ExecuteCommand = True
                        GetArraying = CStr(Guardian.SelectedOf) & ","

                End Select

        End Select

        If Microsoft.VisualBasic.Right(GetArraying, 1) = "," Then GetArraying = Microsoft.VisualBasic.Left(GetArraying, Len(GetArraying) - 1)
        If GetArraying = "" Then ExecuteCommand = False
        If ExecuteCommand = True Then

            Dim PartsOf() As String = Split(GetArraying, ",")
            For i As Integer = 0 To UBound(PartsOf)
                Guardian.ObjectChange(PartsOf(i), 37, LockObject, False)
            Next
        End If

        TmTech.Interval = 10
        TmTech.Enabled = True
    End Sub
    ''' <summary>
    ''' Writes field 20 from CHVP, using the same target rules as RoutineVisibleOf.
    ''' </summary>
    Public Sub RoutinePrintVisible()
        On Error Resume Next
        If TmTech.Enabled = True Then Exit Sub
        If SettingsWorking = True Then Exit Sub
        If Guardian.SelectedOf = -1 Then Exit Sub

        ' The mapping is inverted: a checked box stores 0 and an unchecked box stores 1.
        Select Case CHVP.Checked
            Case True
                VisibleInPrint = 0
            Case Else
                VisibleInPrint = 1
        End Select

        Dim ExecuteCommand As Boolean = False
        Dim GetArraying As String = ""
        Dim IndexOf As Integer = 0
        Select Case Guardian.CheckString.Contains(",")
            Case True
                For Each Elementor In Guardian.ObjectBase
                    Dim Parts() As String = Split(Elementor, "|")
                    Select Case Guardian.CheckString.Contains(Parts(0))
                        Case True
                            ExecuteCommand = True
                            GetArraying = GetArraying & CStr(IndexOf) & ","
                    End Select
                    IndexOf = IndexOf + 1
                Next
            Case Else
                ExecuteCommand = True
                GetArraying = CStr(Guardian.SelectedOf) & ","

        End Select

        If Microsoft.VisualBasic.Right(GetArraying, 1) = "," Then GetArraying = Microsoft.VisualBasic.Left(GetArraying, Len(GetArraying) - 1)
        If GetArraying = "" Then ExecuteCommand = False
        If ExecuteCommand = True Then

            Dim PartsOf() As String = Split(GetArraying, ",")
            For i As Integer = 0 To UBound(PartsOf)
                Guardian.ObjectChange(PartsOf(i), 20, VisibleInPrint, False)
            Next
        End If

        TmTech.Interval = 10
        TmTech.Enabled = True
    End Sub
    ''' <summary>
    ''' Adds xOf and yOf to fields 3 and 4 of every target, so a field 3 value of "120" with xOf 5
    ''' becomes 125.
    ''' </summary>
    Public Sub RoutineMoveStack(ByVal xOf As Integer, ByVal yOf As Integer)

        On Error Resume Next
        If TmTech.Enabled = True Then Exit Sub
        If SettingsWorking = True Then Exit Sub
        If Guardian.SelectedOf = -1 Then Exit Sub


        Guardian.UndoPoint()

        Dim ExecuteCommand As Boolean = False
        Dim GetArraying As String = ""
        Dim IndexOf As Integer = 0
        ' A link group takes priority over a checked multiple selection.
        Select Case LinkObject.Contains(",")
            Case True
                For Each Elementor In Guardian.ObjectBase
                    Dim Parts() As String = Split(Elementor, "|")
                    Select Case LinkObject.Contains(Parts(0))
                        Case True
                            ExecuteCommand = True
                            GetArraying = GetArraying & CStr(IndexOf) & ","
                    End Select
                    IndexOf = IndexOf + 1
                Next
            Case Else
                ' There is no fallback to SelectedOf, so a single object with no link group gives
                ' an empty list, and the routine exits after the undo point has already been
                ' taken.
                Select Case Guardian.CheckString.Contains(",")
                    Case True
                        For Each Elementor In Guardian.ObjectBase
                            Dim Parts() As String = Split(Elementor, "|")
                            Select Case Guardian.CheckString.Contains(Parts(0))
                                Case True
                                    ExecuteCommand = True
                                    GetArraying = GetArraying & CStr(IndexOf) & ","
                            End Select
                            IndexOf = IndexOf + 1
                        Next
                End Select

        End Select
        If Microsoft.VisualBasic.Right(GetArraying, 1) = "," Then GetArraying = Microsoft.VisualBasic.Left(GetArraying, Len(GetArraying) - 1)
        If GetArraying = "" Then ExecuteCommand = False
        If ExecuteCommand = False Then Exit Sub

        Dim PartsOf() As String = Split(GetArraying, ",")
        For i As Integer = 0 To UBound(PartsOf)
            Dim OtherParts() As String = Split(Guardian.ObjectBase(CInt(PartsOf(i))), "|")
            ' Val reads a non-numeric field as 0, so that field is set to the offset itself.
            Guardian.ObjectChange(PartsOf(i), 3, Val(OtherParts(3)) + xOf, False)
            Guardian.ObjectChange(PartsOf(i), 4, Val(OtherParts(4)) + yOf, False)
        Next

    End Sub
    ''' <summary>
    ''' Copies the form value that belongs to field CodeOf onto every checked object. The value "NA"
    ''' marks codes that have no value to copy.
    ''' </summary>
    Public Sub InsertValues(ByVal CodeOf As Integer)
        On Error Resume Next
        Dim GetClip As String = "NA"
        Select Case CodeOf

            Case 3
                GetClip = LOSA.Text
            Case 4
                GetClip = LOSB.Text


            Case 18

                ' Holds the sixteen style values followed by two zeros, for eighteen
                ' comma-separated entries in all.
                GetClip = GradientStyle & "," & DashOfStyle & "," & EdgeStyle & "," & EdgeWidth & "," & FlattenStyle & "," & BlendStyle & "," & ShadowStyle & "," & ShadowWidth & "," & ShadowCode & "," & SigmaBellOf & "," & SmoothStyle & "," & SmoothCode & "," & SmoothBell & "," & AlignmentOf & "," & GlowStyle & "," & GlowValue & ",0,0"

            Case 38
                GetClip = LinkObject
            Case 45
                ' Codes 45 to 49, 51 to 56, 59 and 60 all receive the same five values: the pencil
                ' size and the A, R, G and B text boxes.
                GetClip = PencilSize & "," & LCOA.Text & "," & LCOR.Text & "," & LCOG.Text & "," & LCOB.Text
            Case 46
                GetClip = PencilSize & "," & LCOA.Text & "," & LCOR.Text & "," & LCOG.Text & "," & LCOB.Text
            Case 47
                GetClip = PencilSize & "," & LCOA.Text & "," & LCOR.Text & "," & LCOG.Text & "," & LCOB.Text
            Case 48
                GetClip = PencilSize & "," & LCOA.Text & "," & LCOR.Text & "," & LCOG.Text & "," & LCOB.Text
            Case 49
                GetClip = PencilSize & "," & LCOA.Text & "," & LCOR.Text & "," & LCOG.Text & "," & LCOB.Text
            Case 51
                GetClip = PencilSize & "," & LCOA.Text & "," & LCOR.Text & "," & LCOG.Text & "," & LCOB.Text
            Case 52
                GetClip = PencilSize & "," & LCOA.Text & "," & LCOR.Text & "," & LCOG.Text & "," & LCOB.Text
            Case 53
                GetClip = PencilSize & "," & LCOA.Text & "," & LCOR.Text & "," & LCOG.Text & "," & LCOB.Text
            Case 54
                GetClip = PencilSize & "," & LCOA.Text & "," & LCOR.Text & "," & LCOG.Text & "," & LCOB.Text
            Case 55
                GetClip = PencilSize & "," & LCOA.Text & "," & LCOR.Text & "," & LCOG.Text & "," & LCOB.Text
            Case 56
                GetClip = PencilSize & "," & LCOA.Text & "," & LCOR.Text & "," & LCOG.Text & "," & LCOB.Text
            Case 59
                GetClip = PencilSize & "," & LCOA.Text & "," & LCOR.Text & "," & LCOG.Text & "," & LCOB.Text
            Case 60
                GetClip = PencilSize & "," & LCOA.Text & "," & LCOR.Text & "," & LCOG.Text & "," & LCOB.Text

            ' Codes 0, 1 and 2, like any code that is not listed, keep "NA" and change nothing.
            Case 0
            Case 1
            Case 2

        End Select

        ' Unlike the other routines, this one has no TmTech or SettingsWorking guard and records
        ' no undo point.
        If GetClip = "NA" Then Exit Sub

        Dim Counter As Integer = 0

        Dim PartsOf() As String
        Dim ArrayOf As New ArrayList

        ' Targets only the objects whose id appears in CheckString, even when only one object is
        ' checked. If none match, the routine stops at the count check below.
        For Each Elementor In Guardian.ObjectBase

            PartsOf = Split(Elementor, "|")
            Select Case Guardian.CheckString.Contains(PartsOf(0))
                Case True
                    ArrayOf.Add(Counter)
            End Select

            Counter = Counter + 1
        Next
        If ArrayOf.Count = 0 Then Exit Sub
        For Each Elementor As Integer In ArrayOf
            Guardian.ObjectChange(Elementor, CodeOf, GetClip, True)
        Next


    End Sub


    ''' <summary>
    ''' Fills LOTA to LOTD from LOSA to LOSD through CalculateSize, passing 1 and RulerIndex twice
    ''' for each box.
    ''' </summary>
    Public Sub CalculatePixel()
        On Error Resume Next
        LOTA.Text = CalculateSize(LOSA.Text, 1, RulerIndex, RulerIndex)
        LOTB.Text = CalculateSize(LOSB.Text, 1, RulerIndex, RulerIndex)
        LOTC.Text = CalculateSize(LOSC.Text, 1, RulerIndex, RulerIndex)
        LOTD.Text = CalculateSize(LOSD.Text, 1, RulerIndex, RulerIndex)

    End Sub

End Class
