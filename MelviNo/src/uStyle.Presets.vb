' Runs the style-preset menu of this user control and loads style files (*.efcs) into the variant
' list that the control shows. Each of the 47 preset items resets frmMain.CloneSettings to
' fourteen True flags and calls LoadStyle with a file name under Plug-ins\Effects and its own
' index. LoadStyle leaves only the matching item checked, keeps that index in VariantMenu, opens
' the file through VariantOpen, and then refreshes the display according to BodyWidth, which
' StyleView sets to 28 for the small view or 40 for the style view. OpenOfFile lets the user pick
' any style file and loads it through the same LoadStyle path, reusing the current VariantMenu
' index. The remaining handlers toggle options, remove or clear list entries, and push the color
' of one entry to frmMain, and every member runs under On Error Resume Next, so a failing
' statement is skipped rather than stopping the method.
Imports System.IO

Partial Public Class uStyle
    Inherits System.Windows.Forms.UserControl

#Region "MainStyle"

    ''' <summary>
    ''' Handler for preset 1; the other 46 preset handlers below follow the same two steps and
    ''' differ only in the file name and index they pass.
    ''' </summary>
    Private Sub SH01ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH01ToolStripMenuItem.Click
        On Error Resume Next
        ' Resets the clone settings to fourteen comma-separated True flags before any preset
        ' loads, so clone options changed earlier through frmClone do not carry over into a newly
        ' chosen preset.
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        ' The bare file name is resolved under the Plug-ins\Effects folder by LoadStyle, and index
        ' 1 makes LoadStyle check SH01 and store 1 in VariantMenu.
        LoadStyle("01AST.efcs", 1)
    End Sub

    ''' <summary>
    ''' Same as preset 1, but with file 02AST.efcs and index 2; the file number and the index always
    ''' match in these handlers.
    ''' </summary>
    Private Sub SH02ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH02ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("02AST.efcs", 2)
    End Sub

    Private Sub SH03ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH03ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("03AST.efcs", 3)
    End Sub

    Private Sub SH04ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH04ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("04AST.efcs", 4)
    End Sub

    Private Sub SH05ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH05ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("05AST.efcs", 5)
    End Sub

    Private Sub SH06ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH06ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("06AST.efcs", 6)
    End Sub

    Private Sub SH07ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH07ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("07AST.efcs", 7)
    End Sub

    Private Sub SH08ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH08ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("08AST.efcs", 8)
    End Sub

    Private Sub SH09ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH09ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("09AST.efcs", 9)
    End Sub

    Private Sub SH10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH10ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("10AST.efcs", 10)
    End Sub

    Private Sub SH11ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH11ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("11AST.efcs", 11)
    End Sub

    Private Sub SH12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH12ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("12AST.efcs", 12)
    End Sub

    Private Sub SH13ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH13ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("13AST.efcs", 13)
    End Sub

    Private Sub SH14ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH14ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("14AST.efcs", 14)
    End Sub

    ''' <summary>
    ''' Preset 15; here too the index passed must equal the number in the item's name, because
    ''' LoadStyle picks the item to check from the index alone.
    ''' </summary>
    Private Sub SH15ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH15ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("15AST.efcs", 15)
    End Sub

    Private Sub SH16ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH16ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("16AST.efcs", 16)
    End Sub

    Private Sub SH17ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH17ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("17AST.efcs", 17)
    End Sub

    Private Sub SH18ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH18ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("18AST.efcs", 18)
    End Sub

    Private Sub SH19ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH19ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("19AST.efcs", 19)
    End Sub

    Private Sub SH20ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH20ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("20AST.efcs", 20)
    End Sub

    Private Sub SH21ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH21ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("21AST.efcs", 21)
    End Sub

    Private Sub SH22ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH22ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("22AST.efcs", 22)
    End Sub

    Private Sub SH23ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH23ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("23AST.efcs", 23)
    End Sub

    Private Sub SH24ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH24ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("24AST.efcs", 24)
    End Sub

    Private Sub SH25ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH25ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("25AST.efcs", 25)
    End Sub

    Private Sub SH26ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH26ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("26AST.efcs", 26)
    End Sub

    Private Sub SH27ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH27ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("27AST.efcs", 27)
    End Sub

    Private Sub SH28ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH28ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("28AST.efcs", 28)
    End Sub

    Private Sub SH29ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH29ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("29AST.efcs", 29)
    End Sub

    Private Sub SH30ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH30ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("30AST.efcs", 30)
    End Sub

    Private Sub SH31ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH31ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("31AST.efcs", 31)
    End Sub

    Private Sub SH32ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH32ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("32AST.efcs", 32)
    End Sub

    Private Sub SH33ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH33ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("33AST.efcs", 33)
    End Sub

    Private Sub SH34ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH34ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("34AST.efcs", 34)
    End Sub

    Private Sub SH35ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH35ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("35AST.efcs", 35)
    End Sub

    Private Sub SH36ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH36ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("36AST.efcs", 36)
    End Sub

    Private Sub SH37ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH37ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("37AST.efcs", 37)
    End Sub

    Private Sub SH38ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH38ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("38AST.efcs", 38)
    End Sub

    Private Sub SH39ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH39ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("39AST.efcs", 39)
    End Sub

    Private Sub SH40ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH40ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("40AST.efcs", 40)
    End Sub

    Private Sub SH41ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH41ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("41AST.efcs", 41)
    End Sub

    Private Sub SH42ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH42ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("42AST.efcs", 42)
    End Sub

    Private Sub SH43ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH43ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("43AST.efcs", 43)
    End Sub

    Private Sub SH44ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH44ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("44AST.efcs", 44)
    End Sub

    Private Sub SH45ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH45ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("45AST.efcs", 45)
    End Sub

    Private Sub SH46ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH46ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("46AST.efcs", 46)
    End Sub

    ''' <summary>
    ''' Highest preset handled here; index 47 is also the last value LoadStyle's Select Case knows,
    ''' so a new preset item would need its own case there as well as its own reset line.
    ''' </summary>
    Private Sub SH47ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SH47ToolStripMenuItem.Click
        On Error Resume Next
        frmMain.CloneSettings = "True,True,True,True,True,True,True,True,True,True,True,True,True,True"
        LoadStyle("47AST.efcs", 47)
    End Sub

    ''' <summary>
    ''' Loads a style file into the variant list and syncs the preset check marks with it. IndexOf
    ''' selects the checked item and is stored for later reloads. LongFileName False means StyleFile
    ''' is a bare name under the effects folder, and True means it is already a full path, as
    ''' OpenOfFile passes. Most of the menu state changes before the file is checked, so a missing
    ''' file still leaves the new index checked.
    ''' </summary>
    Public Sub LoadStyle(ByVal StyleFile As String, ByVal IndexOf As Integer, Optional ByVal LongFileName As Boolean = False)
        On Error Resume Next
        ' HelpBodyIndex keeps the selection that was active before the load, so it can be restored
        ' once the new list is known to be non-empty.
        Dim StylePath As String, HelpBodyIndex As Integer

        ' CheckIndex is set to the index the caller passed, even when the file later turns out to
        ' be missing.
        CheckIndex = IndexOf
        ' BodyIndex is saved and then set to -1, which RemoveStyle reads as nothing selected; this
        ' keeps a stale selection from pointing into a list that is about to be replaced.
        HelpBodyIndex = BodyIndex
        BodyIndex = -1

        ' Every preset item is unchecked first, so at most one is checked afterwards; an index
        ' outside 1 to 47 leaves all of them unchecked because the Select Case below has no Case
        ' Else.
        SH01ToolStripMenuItem.Checked = False
        SH02ToolStripMenuItem.Checked = False
        SH03ToolStripMenuItem.Checked = False
        SH04ToolStripMenuItem.Checked = False
        SH05ToolStripMenuItem.Checked = False
        SH06ToolStripMenuItem.Checked = False
        SH07ToolStripMenuItem.Checked = False
        SH08ToolStripMenuItem.Checked = False
        SH09ToolStripMenuItem.Checked = False
        SH10ToolStripMenuItem.Checked = False
        SH11ToolStripMenuItem.Checked = False
        SH12ToolStripMenuItem.Checked = False
        SH13ToolStripMenuItem.Checked = False
        SH14ToolStripMenuItem.Checked = False
        SH15ToolStripMenuItem.Checked = False
        SH16ToolStripMenuItem.Checked = False
        SH17ToolStripMenuItem.Checked = False
        SH18ToolStripMenuItem.Checked = False
        SH19ToolStripMenuItem.Checked = False
        SH20ToolStripMenuItem.Checked = False
        SH21ToolStripMenuItem.Checked = False
        SH22ToolStripMenuItem.Checked = False
        SH23ToolStripMenuItem.Checked = False
        SH24ToolStripMenuItem.Checked = False
        SH25ToolStripMenuItem.Checked = False
        SH26ToolStripMenuItem.Checked = False
        SH27ToolStripMenuItem.Checked = False
        SH28ToolStripMenuItem.Checked = False
        SH29ToolStripMenuItem.Checked = False
        SH30ToolStripMenuItem.Checked = False
        SH31ToolStripMenuItem.Checked = False
        SH32ToolStripMenuItem.Checked = False
        SH33ToolStripMenuItem.Checked = False
        SH34ToolStripMenuItem.Checked = False
        SH35ToolStripMenuItem.Checked = False
        SH36ToolStripMenuItem.Checked = False
        SH37ToolStripMenuItem.Checked = False
        SH38ToolStripMenuItem.Checked = False
        SH39ToolStripMenuItem.Checked = False
        SH40ToolStripMenuItem.Checked = False
        SH41ToolStripMenuItem.Checked = False
        SH42ToolStripMenuItem.Checked = False
        SH43ToolStripMenuItem.Checked = False
        SH44ToolStripMenuItem.Checked = False
        SH45ToolStripMenuItem.Checked = False
        SH46ToolStripMenuItem.Checked = False
        SH47ToolStripMenuItem.Checked = False

        ' Checks only the item whose number equals IndexOf, e.g. IndexOf 5 checks SH05 and nothing
        ' else.
        Select Case IndexOf
            Case 1 : SH01ToolStripMenuItem.Checked = True
            Case 2 : SH02ToolStripMenuItem.Checked = True
            Case 3 : SH03ToolStripMenuItem.Checked = True
            Case 4 : SH04ToolStripMenuItem.Checked = True
            Case 5 : SH05ToolStripMenuItem.Checked = True
            Case 6 : SH06ToolStripMenuItem.Checked = True
            Case 7 : SH07ToolStripMenuItem.Checked = True
            Case 8 : SH08ToolStripMenuItem.Checked = True
            Case 9 : SH09ToolStripMenuItem.Checked = True
            Case 10 : SH10ToolStripMenuItem.Checked = True
            Case 11 : SH11ToolStripMenuItem.Checked = True
            Case 12 : SH12ToolStripMenuItem.Checked = True
            Case 13 : SH13ToolStripMenuItem.Checked = True
            Case 14 : SH14ToolStripMenuItem.Checked = True
            Case 15 : SH15ToolStripMenuItem.Checked = True
            Case 16 : SH16ToolStripMenuItem.Checked = True
            Case 17 : SH17ToolStripMenuItem.Checked = True
            Case 18 : SH18ToolStripMenuItem.Checked = True
            Case 19 : SH19ToolStripMenuItem.Checked = True
            Case 20 : SH20ToolStripMenuItem.Checked = True
            Case 21 : SH21ToolStripMenuItem.Checked = True
            Case 22 : SH22ToolStripMenuItem.Checked = True
            Case 23 : SH23ToolStripMenuItem.Checked = True
            Case 24 : SH24ToolStripMenuItem.Checked = True
            Case 25 : SH25ToolStripMenuItem.Checked = True
            Case 26 : SH26ToolStripMenuItem.Checked = True
            Case 27 : SH27ToolStripMenuItem.Checked = True
            Case 28 : SH28ToolStripMenuItem.Checked = True
            Case 29 : SH29ToolStripMenuItem.Checked = True
            Case 30 : SH30ToolStripMenuItem.Checked = True
            Case 31 : SH31ToolStripMenuItem.Checked = True
            Case 32 : SH32ToolStripMenuItem.Checked = True
            Case 33 : SH33ToolStripMenuItem.Checked = True
            Case 34 : SH34ToolStripMenuItem.Checked = True
            Case 35 : SH35ToolStripMenuItem.Checked = True
            Case 36 : SH36ToolStripMenuItem.Checked = True
            Case 37 : SH37ToolStripMenuItem.Checked = True
            Case 38 : SH38ToolStripMenuItem.Checked = True
            Case 39 : SH39ToolStripMenuItem.Checked = True
            Case 40 : SH40ToolStripMenuItem.Checked = True
            Case 41 : SH41ToolStripMenuItem.Checked = True
            Case 42 : SH42ToolStripMenuItem.Checked = True
            Case 43 : SH43ToolStripMenuItem.Checked = True
            Case 44 : SH44ToolStripMenuItem.Checked = True
            Case 45 : SH45ToolStripMenuItem.Checked = True
            Case 46 : SH46ToolStripMenuItem.Checked = True
            Case 47 : SH47ToolStripMenuItem.Checked = True
        End Select

        ' VariantMenu remembers the preset index; OpenOfFile passes it back into LoadStyle and
        ' OpenCloneData receives it, so a file loaded from the dialog keeps the preset that was
        ' checked before.
        VariantMenu = IndexOf

        ' Builds the default path from the program folder, e.g. StyleFile "05AST.efcs" becomes
        ' <startup path>\Plug-ins\Effects\05AST.efcs.
        StylePath = Application.StartupPath & "\Plug-ins\Effects\" & StyleFile
        ' With LongFileName True the caller already gave a full path, so the built path is
        ' discarded and StyleFile is used as it stands.
        If LongFileName = True Then StylePath = StyleFile

        ' A missing file ends the load here: the check marks, CheckIndex and VariantMenu already
        ' hold the new index, BodyIndex stays -1, and VariantFile still names the previous file.
        If File.Exists(StylePath) = False Then Exit Sub
        ' VariantFile is set only after the file is known to exist; ClearTheList later saves back
        ' to this same path.
        VariantFile = StylePath
        VariantOpen(VariantFile)

        ' BodyWidth is 28 in the small view and 40 in the style view, both set by StyleView; any
        ' other width skips the refresh entirely.
        Select Case BodyWidth
            Case 28
                ' In the small view an empty list keeps BodyIndex at -1, and a non-empty list gets
                ' back the selection saved in HelpBodyIndex before the load.
                If VariantBase.Count = 0 Then
                Else
                    BodyIndex = HelpBodyIndex
                End If
                ' PTEM is repainted in the small view whichever branch ran, so the new list and
                ' the selection show at once.
                PTEM.Invalidate()
            Case 40
                ' The style view rebuilds the panel for the new entry count instead of only
                ' repainting it.
                UpdatePanel(VariantBase.Count)
        End Select
    End Sub

    ''' <summary>
    ''' Calls frmMain.DialogPanelsBouns and then shows frmMain's PNSN panel on top of the other
    ''' controls.
    ''' </summary>
    Private Sub ShowTwinColorboxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowTwinColorboxToolStripMenuItem.Click
        On Error Resume Next
        frmMain.DialogPanelsBouns()
        frmMain.PNSN.Visible = True : frmMain.PNSN.BringToFront()
    End Sub

    ''' <summary>
    ''' Flips the style-view check mark and then hands the new state to StyleView, which sets the
    ''' body size to match; the toggle has to come first because StyleView reads the flag it is
    ''' given.
    ''' </summary>
    Private Sub StyleViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StyleViewToolStripMenuItem.Click
        On Error Resume Next
        Select Case StyleViewToolStripMenuItem.Checked
            Case True : StyleViewToolStripMenuItem.Checked = False
            Case False : StyleViewToolStripMenuItem.Checked = True
        End Select
        StyleView(StyleViewToolStripMenuItem.Checked)
        ' Rebuilds the panel for the current number of entries in VariantBase once the view size
        ' is set.
        UpdatePanel(VariantBase.Count)
    End Sub

    ''' <summary>
    ''' Only flips this item's check mark; the handler does nothing else with the new state.
    ''' </summary>
    Private Sub UseSheetsForTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseSheetsForTextToolStripMenuItem.Click
        On Error Resume Next
        Select Case UseSheetsForTextToolStripMenuItem.Checked
            Case True : UseSheetsForTextToolStripMenuItem.Checked = False
            Case False : UseSheetsForTextToolStripMenuItem.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Passes the class-level StyleFile, which holds the last file picked in OpenOfFile, so the
    ''' dialog opens in that file's folder with the file preselected.
    ''' </summary>
    Private Sub OpenStyleFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenStyleFileToolStripMenuItem.Click
        On Error Resume Next
        OpenOfFile(StyleFile)
    End Sub

    ''' <summary>
    ''' Removes the selected list entry after the user confirms it; BodyIndex -1 means no entry is
    ''' selected, so nothing is asked and nothing is removed.
    ''' </summary>
    Private Sub RemoveStyleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveStyleToolStripMenuItem.Click
        On Error Resume Next
        If BodyIndex = -1 Then Exit Sub
        ' Any answer other than Yes, including closing the message box, cancels the removal.
        If MsgBox(I10260A, vbQuestion + vbYesNo, ApplicationTitle) <> vbYes Then Exit Sub
        ' The +1 added to VariantIndex is the same offset VariantColor uses when it reads an entry
        ' from VariantBase.
        VariantRemove(VariantIndex + 1)
        PTEM.Invalidate()
    End Sub

    ''' <summary>
    ''' Empties both VariantBase and VariantImages and writes the empty list to VariantFile, so the
    ''' stored style file is cleared as well as the display.
    ''' </summary>
    Private Sub ClearTheListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearTheListToolStripMenuItem.Click
        On Error Resume Next
        ' The list is cleared only when the user answers Yes.
        If MsgBox(I10270A, vbQuestion + vbYesNo, ApplicationTitle) <> vbYes Then Exit Sub
        VariantBase.Clear() : VariantImages.Clear()
        ' Saving goes to VariantFile, the last file LoadStyle opened successfully, not to the file
        ' named by the checked preset.
        VariantSave(VariantFile)
        PTEM.Invalidate()
    End Sub

    ''' <summary>
    ''' With a Visual Basic default form instance, disposing frmClone first makes the next access
    ''' create a new form, so the dialog opens with fresh state each time.
    ''' </summary>
    Private Sub CloneSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloneSettingsToolStripMenuItem.Click
        On Error Resume Next
        frmClone.Dispose() : frmClone.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the clone data for the current preset index held in VariantMenu, then shows an
    ''' information message box.
    ''' </summary>
    Private Sub OpenCloneDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenCloneDataToolStripMenuItem.Click
        On Error Resume Next
        OpenCloneData(VariantMenu) : MsgBox(I10490A, MsgBoxStyle.Information, ApplicationTitle)
    End Sub

    ''' <summary>
    ''' Flips only this item's check mark; the same pattern holds for the KeepShapeStyle,
    ''' KeepPenSize and FadeDown handlers below.
    ''' </summary>
    Private Sub ColorAllLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorAllLinksToolStripMenuItem.Click
        On Error Resume Next
        Select Case ColorAllLinksToolStripMenuItem.Checked
            Case True : ColorAllLinksToolStripMenuItem.Checked = False
            Case False : ColorAllLinksToolStripMenuItem.Checked = True
        End Select
    End Sub

    Private Sub KeepShapeStyleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeepShapeStyleToolStripMenuItem.Click
        On Error Resume Next
        Select Case KeepShapeStyleToolStripMenuItem.Checked
            Case True : KeepShapeStyleToolStripMenuItem.Checked = False
            Case False : KeepShapeStyleToolStripMenuItem.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Flips only this item's check mark, like the other option toggles next to it.
    ''' </summary>
    Private Sub KeepPenSizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeepPenSizeToolStripMenuItem.Click
        On Error Resume Next
        Select Case KeepPenSizeToolStripMenuItem.Checked
            Case True : KeepPenSizeToolStripMenuItem.Checked = False
            Case False : KeepPenSizeToolStripMenuItem.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Flips only this item's check mark and does nothing else in this handler.
    ''' </summary>
    Private Sub FadeDownToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FadeDownToolStripMenuItem.Click
        On Error Resume Next
        Select Case FadeDownToolStripMenuItem.Checked
            Case True : FadeDownToolStripMenuItem.Checked = False
            Case False : FadeDownToolStripMenuItem.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Shows an open dialog for style files and loads the file the user picks through LoadStyle.
    ''' FileName is the suggested starting file; an empty or missing name starts the dialog in the
    ''' default effects folder instead.
    ''' </summary>
    Public Sub OpenOfFile(Optional ByVal FileName As String = "")

        On Error Resume Next
        ' frmMain.PreventMouse is set before the dialog opens; the TmRelease timer is restarted at
        ' the end whatever the user chose.
        frmMain.PreventMouse = True
        ' Only the bare name is kept for preselecting the file in the dialog; an empty FileName
        ' gives an empty name here.
        Dim HelpVariant As String = Path.GetFileName(FileName)
        HelpVariant = Strings.Left(HelpVariant, Len(HelpVariant) - 0)
        With New OpenFileDialog
            .CheckFileExists = True : .CheckPathExists = True
            .Filter = "Creative Stylefile (*.efcs)|*.efcs"
            ' An existing file opens the dialog in its own folder with it preselected; otherwise,
            ' including an empty FileName, the dialog starts in Plug-ins\Effects with no name
            ' filled in.
            Select Case File.Exists(FileName)
                Case True : .InitialDirectory = Path.GetDirectoryName(FileName) : .FileName = HelpVariant
                Case False : .InitialDirectory = Application.StartupPath & "\Plug-ins\Effects" : .FileName = ""
            End Select

            ' The style is loaded only on OK; cancelling leaves StyleFile and the loaded list as
            ' they were.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The picked path is stored in StyleFile first, so a later OpenStyleFile click
                ' starts from this file.
                Application.DoEvents() : StyleFile = .FileName
                ' Passes LongFileName True because the dialog returns a full path, and reuses
                ' VariantMenu so the checked preset stays the same.
                LoadStyle(StyleFile, VariantMenu, True) : Application.DoEvents()
            End If
            .Dispose()
        End With
        ' TmRelease is started with a 500 ms interval only when it is not already running, so a
        ' timer already in progress is not restarted.
        If frmMain.TmRelease.Enabled = False Then frmMain.TmRelease.Interval = 500 : frmMain.TmRelease.Enabled = True
    End Sub

    ''' <summary>
    ''' Switches between the two body sizes that LoadStyle tells apart: True gives 40 by 56 for the
    ''' style view and False gives 28 by 28 for the small view. The check mark is set to match, and
    ''' the panel is then rebuilt for the current entry count.
    ''' </summary>
    Public Sub StyleView(ByVal ViewOfStyle As Boolean)
        On Error Resume Next
        Select Case ViewOfStyle
            Case True
                StyleViewToolStripMenuItem.Checked = True
                BodyWidth = 40 : BodyHeight = 56
            Case False
                StyleViewToolStripMenuItem.Checked = False
                BodyWidth = 28 : BodyHeight = 28
        End Select
        UpdatePanel(VariantBase.Count)
    End Sub

    ''' <summary>
    ''' Applies the color stored in one list entry to PSCL and to frmMain. IndexOf is the selected
    ''' position, and -1 or an empty list ends the method without changes. The entry is read at
    ''' IndexOf + 1 and split on "|", and field 45 is parsed with ToColor.
    ''' </summary>
    Private Sub VariantColor(IndexOf As Integer)
        Dim VariantFields() As String
        Dim VariantPens As Pen
        On Error Resume Next
        If VariantBase.Count = 0 Then Exit Sub
        Select Case IndexOf
            Case -1 : Exit Sub
        End Select

        ' IndexOf + 1 selects the entry, so IndexOf 0 reads the first item of VariantBase; after
        ' the split on "|" the entry must have at least 46 fields for field 45 to exist.
        VariantFields = Split(CStr(VariantBase(IndexOf + 1)), "|")
        ' The first pen takes both the color and the width that ToColor reads from field 45.
        VariantPens = New Pen(ToColor(VariantFields(45)).Color, ToColor(VariantFields(45)).Width)
        ' Rebuilds the pen with alpha forced to 255 and the default width, so only the RGB part is
        ' kept; e.g. ARGB (128, 10, 20, 30) becomes (255, 10, 20, 30).
        VariantPens = New Pen(Color.FromArgb(255, VariantPens.Color.R, VariantPens.Color.G, VariantPens.Color.B))
        ' UndoPoint is called after PSCL takes the new color and before frmMain is updated.
        PSCL.BackColor = VariantPens.Color : PSCL.Invalidate() : UndoPoint()
        frmMain.PCOX.BackColor = VariantPens.Color : frmMain.PCOX.Invalidate()
        ' frmMain.BackcolorUpdate receives the opaque pen built above, so it gets the same color
        ' that PSCL and frmMain.PCOX now show.
        frmMain.BackcolorUpdate(VariantPens)
    End Sub

    ''' <summary>
    ''' The paint work for the PSCL color box is passed to DrawColorBox with the same sender and
    ''' paint arguments.
    ''' </summary>
    Private Sub PSCL_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PSCL.Paint
        On Error Resume Next
        DrawColorBox(sender, e)
    End Sub

#End Region

End Class
