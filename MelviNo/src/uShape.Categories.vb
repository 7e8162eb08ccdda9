#Region "Imports"

Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

#End Region

Partial Public Class uShape
    Inherits System.Windows.Forms.UserControl


#Region "COMPOSING / FULL SHAPE LIBRARY"

    ' COMPOSING MENU
#Region "COMPOSING MENU"

    ' SETUP MENU
    Public Sub ComposingSetup(ByVal MenuOf As Integer)

        ' Returns at once when MenuOf is the category already loaded, so nothing below runs: the
        ' menu checks, the groups, ComposingIndex and ModifyBase all stay as they are. To force a
        ' reload of the same category, ComposingMenu must hold a different value before the call.
        Select Case ComposingMenu
            ' The Case expression is evaluated when the Select runs, so this works as a plain
            ' equality test of ComposingMenu against MenuOf. There is no Case Else, so any unequal
            ' pair falls through to the reload. Example: with ComposingMenu at 5, a call with 3
            ' passes this point and reloads everything, and a second call with 3 then stops here.
            Case MenuOf : Exit Sub
        End Select

        ' /// CLEAR MENU CHECKS ///
        SP01ToolStripMenuItem.Checked = False
        ' Together with the assignment just before it, these clear all nineteen items from SP01 to
        ' SP19 without first checking which one was ticked, so the method needs no record of the
        ' previous selection. When the tick Select below has run, at most one of the nineteen is
        ' ticked.
        SP02ToolStripMenuItem.Checked = False
        SP03ToolStripMenuItem.Checked = False
        SP04ToolStripMenuItem.Checked = False
        SP05ToolStripMenuItem.Checked = False
        SP06ToolStripMenuItem.Checked = False
        SP07ToolStripMenuItem.Checked = False
        SP08ToolStripMenuItem.Checked = False
        SP09ToolStripMenuItem.Checked = False
        SP10ToolStripMenuItem.Checked = False
        SP11ToolStripMenuItem.Checked = False
        SP12ToolStripMenuItem.Checked = False
        SP13ToolStripMenuItem.Checked = False
        SP14ToolStripMenuItem.Checked = False
        SP15ToolStripMenuItem.Checked = False
        SP16ToolStripMenuItem.Checked = False
        SP17ToolStripMenuItem.Checked = False
        SP18ToolStripMenuItem.Checked = False
        ' SP19 is the last item cleared. A twentieth menu item would need its own clear line here
        ' as well as a Case in the tick Select below; without the clear line, a tick set on it
        ' earlier would survive a switch to another category.
        SP19ToolStripMenuItem.Checked = False
        ' /// CLEAR MENU CHECKS ///

        ComposingMenu = MenuOf

        ' SPECIAL MENU
        Select Case ComposingMenu
            ' Only 1 to 19 tick an item. Any other value leaves every item unchecked, because all
            ' were cleared above. ComposingMenu still takes that value, so a second call with it
            ' returns early.
            Case 1 : SP01ToolStripMenuItem.Checked = True
            ' Each Case number matches the digits of the item it ticks, so case 2 ticks SP02 and
            ' case 19 ticks SP19. The value passed as MenuOf is therefore both the item shown
            ' ticked and the category chosen by the loading Select further down.
            Case 2 : SP02ToolStripMenuItem.Checked = True
            Case 3 : SP03ToolStripMenuItem.Checked = True
            Case 4 : SP04ToolStripMenuItem.Checked = True
            Case 5 : SP05ToolStripMenuItem.Checked = True
            Case 6 : SP06ToolStripMenuItem.Checked = True
            Case 7 : SP07ToolStripMenuItem.Checked = True
            Case 8 : SP08ToolStripMenuItem.Checked = True
            ' Case 8 ticks SP08, but the loading Select below has no Case 8. A call with 8
            ' therefore ends with SP08 ticked, ComposingBase empty, ComposingIndex at -1 and
            ' UpdatePanel given 0.
            Case 9 : SP09ToolStripMenuItem.Checked = True
            Case 10 : SP10ToolStripMenuItem.Checked = True
            Case 11 : SP11ToolStripMenuItem.Checked = True
            Case 12 : SP12ToolStripMenuItem.Checked = True
            Case 13 : SP13ToolStripMenuItem.Checked = True
            Case 14 : SP14ToolStripMenuItem.Checked = True
            Case 15 : SP15ToolStripMenuItem.Checked = True
            Case 16 : SP16ToolStripMenuItem.Checked = True
            Case 17 : SP17ToolStripMenuItem.Checked = True
            Case 18 : SP18ToolStripMenuItem.Checked = True
            Case 19 : SP19ToolStripMenuItem.Checked = True
        End Select
        ' Emptied before the Select below so the previous category's groups are not kept alongside
        ' the new ones.
        ComposingBase.Clear()
        ' Reset together with the Clear, because a position kept from the previous list could
        ' point past the end of the new one or at the wrong entry.
        ComposingIndex = -1
        ' A single variable, False at the start of every reload, is handed to each
        ' ComposingCategory call below.
        Dim TemplateMade As Boolean = False

        ' Branches on MenuOf, which equals ComposingMenu here. A value with no Case below adds no
        ' groups, so UpdatePanel receives a count of 0.
        Select Case MenuOf

            ' The same number pair can be loaded by more than one category; for example, 1300,
            ' 1030 appears under both DOORS and WINDOWS, and 1340, 1093 under DOORS and case 13.
            Case 1 ' DOORS

                ' DOORS makes twenty-two calls, four of them passed True: 1300, 1300; 1300, 1310;
                ' 1340, 1098 and 1325, 1070. Its first four calls use 9999, 1700 and 700 as the
                ' first number, values that no other case in this method passes. The first two
                ' give 0 as the second number, as every STAIRS call does.
                ComposingCategory("", 9999, 0, TemplateMade)
                ComposingCategory("", 1700, 0, TemplateMade)
                ' Every ComposingCategory call in this method passes the empty string as its first
                ' argument, so the calls differ only by their two numbers and the optional fifth
                ' argument. That argument is either left out or given as True; no call passes
                ' False explicitly.
                ComposingCategory("", 700, 1000, TemplateMade)
                ComposingCategory("", 700, 1010, TemplateMade)
                ' 1300, 1030 is passed without True here and again, also without True, as the
                ' first WINDOWS call. No call passes it True, so it has no entry in ModifyBase.
                ComposingCategory("", 1300, 1030, TemplateMade)
                ComposingCategory("", 1300, 1190, TemplateMade)
                ' 1300, 1300 and 1300, 1310 are passed True in each of the four cases that load
                ' them: DOORS, WINDOWS, QWERTY ALPHABETS and HANDLES & GRIPS.
                ComposingCategory("", 1300, 1300, TemplateMade, True)
                ComposingCategory("", 1300, 1310, TemplateMade, True)
                ComposingCategory("", 1340, 1090, TemplateMade)
                ComposingCategory("", 1340, 1093, TemplateMade)
                ' 1340, 1098 is passed True here and in QWERTY ALPHABETS, but without True in case
                ' 13, which lists it last. Its ModifyBase entry is one of the three added with
                ' 1300 as the first argument.
                ComposingCategory("", 1340, 1098, TemplateMade, True)
                ComposingCategory("", 1325, 1070, TemplateMade, True)
                ' From here to the end of DOORS, each pair also appears without True in a later
                ' case: the 1315 pairs in LETTERS, the 1335 pairs in NUMBERS, the 1330 pairs in
                ' SQUARES, the 1325 pairs in CIRCLES and the 1320 pairs in EDGES. Each copy is a
                ' separate literal, so changing the numbers in one place leaves the other
                ' unchanged.
                ComposingCategory("", 1315, 1060, TemplateMade)
                ComposingCategory("", 1315, 1080, TemplateMade)
                ComposingCategory("", 1335, 1030, TemplateMade)
                ComposingCategory("", 1335, 1060, TemplateMade)
                ComposingCategory("", 1330, 1040, TemplateMade)
                ComposingCategory("", 1330, 1100, TemplateMade)
                ComposingCategory("", 1325, 1060, TemplateMade)
                ComposingCategory("", 1325, 1050, TemplateMade)
                ComposingCategory("", 1320, 1030, TemplateMade)
                ComposingCategory("", 1320, 1040, TemplateMade)

            ' WINDOWS makes thirty-four calls, all with 1300 as the first number except 1355,
            ' 1030. Six are passed without True: 1300, 1030 and the run from 1300, 1040 to 1300,
            ' 1080. The other twenty-eight are passed True.
            Case 2 ' WINDOWS

                ComposingCategory("", 1300, 1030, TemplateMade)
                ComposingCategory("", 1355, 1030, TemplateMade, True)
                ' 1300, 1450 to 1300, 1480 are loaded only by WINDOWS. Their ModifyBase entries
                ' are the last four in the 1300 run below.
                ComposingCategory("", 1300, 1450, TemplateMade, True)
                ComposingCategory("", 1300, 1460, TemplateMade, True)
                ComposingCategory("", 1300, 1470, TemplateMade, True)
                ComposingCategory("", 1300, 1480, TemplateMade, True)
                ComposingCategory("", 1300, 1040, TemplateMade)
                ComposingCategory("", 1300, 1050, TemplateMade)
                ComposingCategory("", 1300, 1060, TemplateMade)
                ComposingCategory("", 1300, 1070, TemplateMade)
                ComposingCategory("", 1300, 1080, TemplateMade)
                ' The run from 1300, 1090 to 1300, 1430 is repeated, all with True, in QWERTY
                ' ALPHABETS. 1300, 1440 at the end of WINDOWS is not part of that repeat, and
                ' neither are 1300, 1450 to 1300, 1480.
                ComposingCategory("", 1300, 1090, TemplateMade, True)
                ComposingCategory("", 1300, 1100, TemplateMade, True)
                ComposingCategory("", 1300, 1110, TemplateMade, True)
                ComposingCategory("", 1300, 1120, TemplateMade, True)
                ComposingCategory("", 1300, 1130, TemplateMade, True)
                ComposingCategory("", 1300, 1140, TemplateMade, True)
                ComposingCategory("", 1300, 1150, TemplateMade, True)
                ComposingCategory("", 1300, 1160, TemplateMade, True)
                ComposingCategory("", 1300, 1170, TemplateMade, True)
                ComposingCategory("", 1300, 1180, TemplateMade, True)
                ComposingCategory("", 1300, 1190, TemplateMade, True)
                ComposingCategory("", 1300, 1200, TemplateMade, True)
                ComposingCategory("", 1300, 1210, TemplateMade, True)
                ComposingCategory("", 1300, 1220, TemplateMade, True)
                ComposingCategory("", 1300, 1300, TemplateMade, True)
                ComposingCategory("", 1300, 1310, TemplateMade, True)
                ComposingCategory("", 1300, 1320, TemplateMade, True)
                ComposingCategory("", 1300, 1330, TemplateMade, True)
                ComposingCategory("", 1300, 1400, TemplateMade, True)
                ComposingCategory("", 1300, 1410, TemplateMade, True)
                ComposingCategory("", 1300, 1420, TemplateMade, True)
                ComposingCategory("", 1300, 1430, TemplateMade, True)
                ComposingCategory("", 1300, 1440, TemplateMade, True)

            ' STAIRS makes twelve calls, each with 0 as the second number. The first numbers step
            ' by 10 from 1100 to 1180, then by 1 from 1181 to 1183. None is passed True, and no
            ' other case uses these first numbers.
            Case 3 ' STAIRS

                ComposingCategory("", 1100, 0, TemplateMade)
                ComposingCategory("", 1110, 0, TemplateMade)
                ComposingCategory("", 1120, 0, TemplateMade)
                ComposingCategory("", 1130, 0, TemplateMade)
                ComposingCategory("", 1140, 0, TemplateMade)
                ComposingCategory("", 1150, 0, TemplateMade)
                ComposingCategory("", 1160, 0, TemplateMade)
                ComposingCategory("", 1170, 0, TemplateMade)
                ComposingCategory("", 1180, 0, TemplateMade)
                ComposingCategory("", 1181, 0, TemplateMade)
                ComposingCategory("", 1182, 0, TemplateMade)
                ComposingCategory("", 1183, 0, TemplateMade)

            ' LETTERS has eight 1315 pairs with second numbers from 1030 to 1100 in steps of 10.
            ' None is passed True, so none has a ModifyBase entry. DOORS reuses 1060 and 1080 from
            ' this run.
            Case 4 ' LETTERS

                ComposingCategory("", 1315, 1030, TemplateMade)
                ComposingCategory("", 1315, 1040, TemplateMade)
                ComposingCategory("", 1315, 1050, TemplateMade)
                ComposingCategory("", 1315, 1060, TemplateMade)
                ComposingCategory("", 1315, 1070, TemplateMade)
                ComposingCategory("", 1315, 1080, TemplateMade)
                ComposingCategory("", 1315, 1090, TemplateMade)
                ComposingCategory("", 1315, 1100, TemplateMade)

            ' NUMBERS has sixteen 1335 pairs. The steps of 10 from 1030 to 1140 are broken after
            ' 1040 by 1045 to 1048, which come before 1050 in call order. None is passed True.
            Case 5 ' NUMBERS

                ComposingCategory("", 1335, 1030, TemplateMade)
                ComposingCategory("", 1335, 1040, TemplateMade)
                ComposingCategory("", 1335, 1045, TemplateMade)
                ComposingCategory("", 1335, 1046, TemplateMade)
                ComposingCategory("", 1335, 1047, TemplateMade)
                ComposingCategory("", 1335, 1048, TemplateMade)
                ComposingCategory("", 1335, 1050, TemplateMade)
                ComposingCategory("", 1335, 1060, TemplateMade)
                ComposingCategory("", 1335, 1070, TemplateMade)
                ComposingCategory("", 1335, 1080, TemplateMade)
                ComposingCategory("", 1335, 1090, TemplateMade)
                ComposingCategory("", 1335, 1100, TemplateMade)
                ComposingCategory("", 1335, 1110, TemplateMade)
                ComposingCategory("", 1335, 1120, TemplateMade)
                ComposingCategory("", 1335, 1130, TemplateMade)
                ComposingCategory("", 1335, 1140, TemplateMade)

            ' SQUARES has eleven 1330 pairs, 1030 to 1130 in steps of 10, none passed True. DOORS
            ' reuses 1040 and 1100 from this run.
            Case 6 ' SQUARES

                ComposingCategory("", 1330, 1030, TemplateMade)
                ComposingCategory("", 1330, 1040, TemplateMade)
                ComposingCategory("", 1330, 1050, TemplateMade)
                ComposingCategory("", 1330, 1060, TemplateMade)
                ComposingCategory("", 1330, 1070, TemplateMade)
                ComposingCategory("", 1330, 1080, TemplateMade)
                ComposingCategory("", 1330, 1090, TemplateMade)
                ComposingCategory("", 1330, 1100, TemplateMade)
                ComposingCategory("", 1330, 1110, TemplateMade)
                ComposingCategory("", 1330, 1120, TemplateMade)
                ComposingCategory("", 1330, 1130, TemplateMade)

            ' EDGES makes thirty calls on 1320. The first fourteen are passed without True and the
            ' last sixteen with it. The sixteen True pairs match the sixteen 1320 entries in
            ' ModifyBase, which lists them in ascending order.
            Case 7 ' EDGES

                ComposingCategory("", 1320, 1030, TemplateMade)
                ComposingCategory("", 1320, 1040, TemplateMade)
                ComposingCategory("", 1320, 1050, TemplateMade)
                ComposingCategory("", 1320, 1060, TemplateMade)
                ComposingCategory("", 1320, 1110, TemplateMade)
                ComposingCategory("", 1320, 1120, TemplateMade)
                ComposingCategory("", 1320, 1130, TemplateMade)
                ComposingCategory("", 1320, 1140, TemplateMade)
                ComposingCategory("", 1320, 1150, TemplateMade)
                ComposingCategory("", 1320, 1160, TemplateMade)
                ComposingCategory("", 1320, 1170, TemplateMade)
                ComposingCategory("", 1320, 1180, TemplateMade)
                ' 1320, 1400 and 1320, 1410 come after 1180 and before the True block. They are
                ' passed without True and have no ModifyBase entry.
                ComposingCategory("", 1320, 1400, TemplateMade)
                ComposingCategory("", 1320, 1410, TemplateMade)
                ComposingCategory("", 1320, 1190, TemplateMade, True)
                ComposingCategory("", 1320, 1200, TemplateMade, True)
                ComposingCategory("", 1320, 1210, TemplateMade, True)
                ComposingCategory("", 1320, 1220, TemplateMade, True)
                ComposingCategory("", 1320, 1230, TemplateMade, True)
                ComposingCategory("", 1320, 1240, TemplateMade, True)
                ComposingCategory("", 1320, 1250, TemplateMade, True)
                ComposingCategory("", 1320, 1260, TemplateMade, True)
                ComposingCategory("", 1320, 1270, TemplateMade, True)
                ComposingCategory("", 1320, 1280, TemplateMade, True)
                ComposingCategory("", 1320, 1310, TemplateMade, True)
                ComposingCategory("", 1320, 1320, TemplateMade, True)
                ' These four pairs, 1320, 1070 to 1320, 1100, come after 1320, 1320 even though
                ' their second numbers are lower. The 1320 calls that are passed without True skip
                ' straight from 1060 to 1110, so these four appear in EDGES only with True.
                ComposingCategory("", 1320, 1070, TemplateMade, True)
                ComposingCategory("", 1320, 1080, TemplateMade, True)
                ComposingCategory("", 1320, 1090, TemplateMade, True)
                ComposingCategory("", 1320, 1100, TemplateMade, True)

            ' CIRCLES calls follow ascending second numbers from 1030 to 1440, with irregular
            ' in-between values such as 1062, 1135, 1221, 1299 and 1301, so the gaps between calls
            ' have no fixed size.
            Case 9 ' CIRCLES

                ComposingCategory("", 1325, 1030, TemplateMade)
                ComposingCategory("", 1325, 1040, TemplateMade)
                ComposingCategory("", 1325, 1050, TemplateMade)
                ComposingCategory("", 1325, 1060, TemplateMade)
                ComposingCategory("", 1325, 1062, TemplateMade)
                ' Passed without True here, while DOORS and QWERTY ALPHABETS pass 1325, 1070 with
                ' True.
                ComposingCategory("", 1325, 1070, TemplateMade)
                ComposingCategory("", 1325, 1080, TemplateMade)
                ComposingCategory("", 1325, 1090, TemplateMade)
                ComposingCategory("", 1325, 1100, TemplateMade)
                ComposingCategory("", 1325, 1110, TemplateMade)
                ComposingCategory("", 1325, 1120, TemplateMade)
                ComposingCategory("", 1325, 1130, TemplateMade)
                ComposingCategory("", 1325, 1135, TemplateMade)
                ComposingCategory("", 1325, 1136, TemplateMade)
                ComposingCategory("", 1325, 1140, TemplateMade)
                ComposingCategory("", 1325, 1141, TemplateMade)
                ComposingCategory("", 1325, 1142, TemplateMade)
                ComposingCategory("", 1325, 1143, TemplateMade)
                ComposingCategory("", 1325, 1144, TemplateMade)
                ComposingCategory("", 1325, 1145, TemplateMade)
                ComposingCategory("", 1325, 1146, TemplateMade)
                ComposingCategory("", 1325, 1147, TemplateMade)
                ComposingCategory("", 1325, 1150, TemplateMade)
                ComposingCategory("", 1325, 1160, TemplateMade)
                ComposingCategory("", 1325, 1170, TemplateMade)
                ComposingCategory("", 1325, 1180, TemplateMade)
                ComposingCategory("", 1325, 1190, TemplateMade)
                ComposingCategory("", 1325, 1200, TemplateMade)
                ComposingCategory("", 1325, 1210, TemplateMade)
                ComposingCategory("", 1325, 1220, TemplateMade)
                ComposingCategory("", 1325, 1221, TemplateMade)
                ComposingCategory("", 1325, 1230, TemplateMade)
                ComposingCategory("", 1325, 1240, TemplateMade)
                ComposingCategory("", 1325, 1250, TemplateMade)
                ComposingCategory("", 1325, 1251, TemplateMade)
                ComposingCategory("", 1325, 1260, TemplateMade)
                ComposingCategory("", 1325, 1270, TemplateMade)
                ComposingCategory("", 1325, 1280, TemplateMade)
                ComposingCategory("", 1325, 1290, TemplateMade)
                ComposingCategory("", 1325, 1299, TemplateMade)
                ComposingCategory("", 1325, 1300, TemplateMade)
                ComposingCategory("", 1325, 1301, TemplateMade)
                ComposingCategory("", 1325, 1310, TemplateMade)
                ComposingCategory("", 1325, 1315, TemplateMade)
                ' This is the only call in CIRCLES passed True. Its ModifyBase entry, 1325.1317,
                ' is added with 1300 as its first argument.
                ComposingCategory("", 1325, 1317, TemplateMade, True)
                ComposingCategory("", 1325, 1320, TemplateMade)
                ComposingCategory("", 1325, 1325, TemplateMade)
                ComposingCategory("", 1325, 1330, TemplateMade)
                ComposingCategory("", 1325, 1331, TemplateMade)
                ComposingCategory("", 1325, 1332, TemplateMade)
                ComposingCategory("", 1325, 1333, TemplateMade)
                ComposingCategory("", 1325, 1340, TemplateMade)
                ComposingCategory("", 1325, 1345, TemplateMade)
                ComposingCategory("", 1325, 1350, TemplateMade)
                ComposingCategory("", 1325, 1351, TemplateMade)
                ComposingCategory("", 1325, 1355, TemplateMade)
                ComposingCategory("", 1325, 1360, TemplateMade)
                ComposingCategory("", 1325, 1370, TemplateMade)
                ComposingCategory("", 1325, 1380, TemplateMade)
                ComposingCategory("", 1325, 1390, TemplateMade)
                ComposingCategory("", 1325, 1400, TemplateMade)
                ComposingCategory("", 1325, 1410, TemplateMade)
                ComposingCategory("", 1325, 1411, TemplateMade)
                ComposingCategory("", 1325, 1420, TemplateMade)
                ComposingCategory("", 1325, 1430, TemplateMade)
                ComposingCategory("", 1325, 1440, TemplateMade)

            ' CORNERS has twenty-three 1310 pairs, none passed True, in three runs of steps of 10:
            ' 1030 to 1080, 1220 to 1240, and 1300 to 1430. No other case passes 1310 as the first
            ' number.
            Case 10 ' CORNERS

                ComposingCategory("", 1310, 1030, TemplateMade)
                ComposingCategory("", 1310, 1040, TemplateMade)
                ComposingCategory("", 1310, 1050, TemplateMade)
                ComposingCategory("", 1310, 1060, TemplateMade)
                ComposingCategory("", 1310, 1070, TemplateMade)
                ComposingCategory("", 1310, 1080, TemplateMade)
                ComposingCategory("", 1310, 1220, TemplateMade)
                ComposingCategory("", 1310, 1230, TemplateMade)
                ComposingCategory("", 1310, 1240, TemplateMade)
                ComposingCategory("", 1310, 1300, TemplateMade)
                ComposingCategory("", 1310, 1310, TemplateMade)
                ComposingCategory("", 1310, 1320, TemplateMade)
                ComposingCategory("", 1310, 1330, TemplateMade)
                ComposingCategory("", 1310, 1340, TemplateMade)
                ComposingCategory("", 1310, 1350, TemplateMade)
                ComposingCategory("", 1310, 1360, TemplateMade)
                ComposingCategory("", 1310, 1370, TemplateMade)
                ComposingCategory("", 1310, 1380, TemplateMade)
                ComposingCategory("", 1310, 1390, TemplateMade)
                ComposingCategory("", 1310, 1400, TemplateMade)
                ComposingCategory("", 1310, 1410, TemplateMade)
                ComposingCategory("", 1310, 1420, TemplateMade)
                ComposingCategory("", 1310, 1430, TemplateMade)

            ' SPEECH BUBBLES has six 1360 pairs, 1030 to 1080 in steps of 10, none passed True, so
            ' none has a ModifyBase entry.
            Case 11 ' SPEECH BUBBLES

                ComposingCategory("", 1360, 1030, TemplateMade)
                ComposingCategory("", 1360, 1040, TemplateMade)
                ComposingCategory("", 1360, 1050, TemplateMade)
                ComposingCategory("", 1360, 1060, TemplateMade)
                ComposingCategory("", 1360, 1070, TemplateMade)
                ComposingCategory("", 1360, 1080, TemplateMade)

            ' FRAMES is the smallest case, with two 1350 pairs, neither passed True. No other case
            ' passes 1350.
            Case 12 ' FRAMES
                ComposingCategory("", 1350, 1030, TemplateMade)
                ComposingCategory("", 1350, 1040, TemplateMade)

            ' Case 13 has eight 1340 pairs, all without True, with second numbers from 1080 to
            ' 1098 in uneven steps. DOORS loads 1090, 1093 and 1098 from this set, and passes the
            ' last one True.
            Case 13 ' chalk board - paper
                ComposingCategory("", 1340, 1080, TemplateMade)
                ComposingCategory("", 1340, 1082, TemplateMade)
                ComposingCategory("", 1340, 1090, TemplateMade)
                ComposingCategory("", 1340, 1092, TemplateMade)
                ComposingCategory("", 1340, 1093, TemplateMade)
                ComposingCategory("", 1340, 1096, TemplateMade)
                ComposingCategory("", 1340, 1097, TemplateMade)
                ComposingCategory("", 1340, 1098, TemplateMade)

            ' ALPHABETS has fifteen 1305 pairs, 1030 to 1170 in steps of 10, every one passed
            ' True. Each has a matching 1305 entry in ModifyBase.
            Case 14 ' ALPHABETS

                ComposingCategory("", 1305, 1030, TemplateMade, True)
                ComposingCategory("", 1305, 1040, TemplateMade, True)
                ComposingCategory("", 1305, 1050, TemplateMade, True)
                ComposingCategory("", 1305, 1060, TemplateMade, True)
                ComposingCategory("", 1305, 1070, TemplateMade, True)
                ComposingCategory("", 1305, 1080, TemplateMade, True)
                ComposingCategory("", 1305, 1090, TemplateMade, True)
                ComposingCategory("", 1305, 1100, TemplateMade, True)
                ComposingCategory("", 1305, 1110, TemplateMade, True)
                ComposingCategory("", 1305, 1120, TemplateMade, True)
                ComposingCategory("", 1305, 1130, TemplateMade, True)
                ComposingCategory("", 1305, 1140, TemplateMade, True)
                ComposingCategory("", 1305, 1150, TemplateMade, True)
                ComposingCategory("", 1305, 1160, TemplateMade, True)
                ComposingCategory("", 1305, 1170, TemplateMade, True)

            ' Begins with the same fifteen 1305 pairs as ALPHABETS, then adds pairs from other
            ' families. Every pair in this case is passed True.
            Case 15 ' QWERTY ALPHABETS

                ' QWERTY ALPHABETS makes sixty-six calls in all. After the fifteen 1305 pairs come
                ' 1355, 1030, twenty-two 1300 pairs, sixteen 1320 pairs, two 1325 pairs, 1340,
                ' 1098 and nine 1345 pairs.
                ComposingCategory("", 1305, 1030, TemplateMade, True)
                ComposingCategory("", 1305, 1040, TemplateMade, True)
                ComposingCategory("", 1305, 1050, TemplateMade, True)
                ComposingCategory("", 1305, 1060, TemplateMade, True)
                ComposingCategory("", 1305, 1070, TemplateMade, True)
                ComposingCategory("", 1305, 1080, TemplateMade, True)
                ComposingCategory("", 1305, 1090, TemplateMade, True)
                ComposingCategory("", 1305, 1100, TemplateMade, True)
                ComposingCategory("", 1305, 1110, TemplateMade, True)
                ComposingCategory("", 1305, 1120, TemplateMade, True)
                ComposingCategory("", 1305, 1130, TemplateMade, True)
                ComposingCategory("", 1305, 1140, TemplateMade, True)
                ComposingCategory("", 1305, 1150, TemplateMade, True)
                ComposingCategory("", 1305, 1160, TemplateMade, True)
                ComposingCategory("", 1305, 1170, TemplateMade, True)
                ' 1355 is used as the first number only here and in WINDOWS, both times with 1030
                ' and True.
                ComposingCategory("", 1355, 1030, TemplateMade, True)
                ComposingCategory("", 1300, 1090, TemplateMade, True)
                ComposingCategory("", 1300, 1100, TemplateMade, True)
                ComposingCategory("", 1300, 1110, TemplateMade, True)
                ComposingCategory("", 1300, 1120, TemplateMade, True)
                ComposingCategory("", 1300, 1130, TemplateMade, True)
                ComposingCategory("", 1300, 1140, TemplateMade, True)
                ComposingCategory("", 1300, 1150, TemplateMade, True)
                ComposingCategory("", 1300, 1160, TemplateMade, True)
                ComposingCategory("", 1300, 1170, TemplateMade, True)
                ComposingCategory("", 1300, 1180, TemplateMade, True)
                ComposingCategory("", 1300, 1190, TemplateMade, True)
                ComposingCategory("", 1300, 1200, TemplateMade, True)
                ComposingCategory("", 1300, 1210, TemplateMade, True)
                ComposingCategory("", 1300, 1220, TemplateMade, True)
                ComposingCategory("", 1300, 1300, TemplateMade, True)
                ComposingCategory("", 1300, 1310, TemplateMade, True)
                ComposingCategory("", 1300, 1320, TemplateMade, True)
                ComposingCategory("", 1300, 1330, TemplateMade, True)
                ComposingCategory("", 1300, 1400, TemplateMade, True)
                ComposingCategory("", 1300, 1410, TemplateMade, True)
                ComposingCategory("", 1300, 1420, TemplateMade, True)
                ComposingCategory("", 1300, 1430, TemplateMade, True)
                ' These are the same sixteen 1320 pairs that EDGES passes True, but here 1070 to
                ' 1100 come first rather than last.
                ComposingCategory("", 1320, 1070, TemplateMade, True)
                ComposingCategory("", 1320, 1080, TemplateMade, True)
                ComposingCategory("", 1320, 1090, TemplateMade, True)
                ComposingCategory("", 1320, 1100, TemplateMade, True)
                ComposingCategory("", 1320, 1190, TemplateMade, True)
                ComposingCategory("", 1320, 1200, TemplateMade, True)
                ComposingCategory("", 1320, 1210, TemplateMade, True)
                ComposingCategory("", 1320, 1220, TemplateMade, True)
                ComposingCategory("", 1320, 1230, TemplateMade, True)
                ComposingCategory("", 1320, 1240, TemplateMade, True)
                ComposingCategory("", 1320, 1250, TemplateMade, True)
                ComposingCategory("", 1320, 1260, TemplateMade, True)
                ComposingCategory("", 1320, 1270, TemplateMade, True)
                ComposingCategory("", 1320, 1280, TemplateMade, True)
                ComposingCategory("", 1320, 1310, TemplateMade, True)
                ComposingCategory("", 1320, 1320, TemplateMade, True)
                ComposingCategory("", 1325, 1070, TemplateMade, True)
                ComposingCategory("", 1325, 1317, TemplateMade, True)
                ComposingCategory("", 1340, 1098, TemplateMade, True)
                ' 1345, 1430 to 1345, 2300 are loaded only by this case. Case 17 also uses 1345,
                ' but with 1060 to 1090 passed without True, so those pairs have no ModifyBase
                ' entry.
                ComposingCategory("", 1345, 1430, TemplateMade, True)
                ComposingCategory("", 1345, 1440, TemplateMade, True)
                ComposingCategory("", 1345, 2100, TemplateMade, True)
                ComposingCategory("", 1345, 2110, TemplateMade, True)
                ComposingCategory("", 1345, 2120, TemplateMade, True)
                ComposingCategory("", 1345, 2130, TemplateMade, True)
                ComposingCategory("", 1345, 2200, TemplateMade, True)
                ComposingCategory("", 1345, 2210, TemplateMade, True)
                ComposingCategory("", 1345, 2300, TemplateMade, True)

            ' HANDLES & GRIPS makes twenty-two calls. Four 1300 pairs, 1300 to 1330, are passed
            ' True and sit between 1370, 1040 and 1370, 1050, so in call order they fall inside
            ' the 1370 run. All eighteen 1370 pairs are passed without True.
            Case 16 ' HANDLES & GRIPS

                ComposingCategory("", 1370, 1030, TemplateMade)
                ComposingCategory("", 1370, 1040, TemplateMade)
                ComposingCategory("", 1300, 1300, TemplateMade, True)
                ComposingCategory("", 1300, 1310, TemplateMade, True)
                ComposingCategory("", 1300, 1320, TemplateMade, True)
                ComposingCategory("", 1300, 1330, TemplateMade, True)
                ComposingCategory("", 1370, 1050, TemplateMade)
                ComposingCategory("", 1370, 1060, TemplateMade)
                ComposingCategory("", 1370, 1070, TemplateMade)
                ComposingCategory("", 1370, 1080, TemplateMade)
                ' The 1370 second numbers jump from 1080 to 1600. They then run from 1600 to 1650
                ' and from 1700 to 1750, in steps of 10.
                ComposingCategory("", 1370, 1600, TemplateMade)
                ComposingCategory("", 1370, 1610, TemplateMade)
                ComposingCategory("", 1370, 1620, TemplateMade)
                ComposingCategory("", 1370, 1630, TemplateMade)
                ComposingCategory("", 1370, 1640, TemplateMade)
                ComposingCategory("", 1370, 1650, TemplateMade)
                ComposingCategory("", 1370, 1700, TemplateMade)
                ComposingCategory("", 1370, 1710, TemplateMade)
                ComposingCategory("", 1370, 1720, TemplateMade)
                ComposingCategory("", 1370, 1730, TemplateMade)
                ComposingCategory("", 1370, 1740, TemplateMade)
                ComposingCategory("", 1370, 1750, TemplateMade)

            ' This case makes twenty-seven calls: four 1345 pairs followed by twenty-three 1380
            ' pairs, none passed True. No other case passes 1380.
            Case 17 ' arrow shapes

                ComposingCategory("", 1345, 1060, TemplateMade)
                ComposingCategory("", 1345, 1070, TemplateMade)
                ComposingCategory("", 1345, 1080, TemplateMade)
                ComposingCategory("", 1345, 1090, TemplateMade)

                ' The 1380 second numbers step by 1 from 1000 to 1010, then by 10 from 1030 to
                ' 1080 and from 1200 to 1250.
                ComposingCategory("", 1380, 1000, TemplateMade)
                ComposingCategory("", 1380, 1001, TemplateMade)
                ComposingCategory("", 1380, 1002, TemplateMade)
                ComposingCategory("", 1380, 1003, TemplateMade)
                ComposingCategory("", 1380, 1004, TemplateMade)
                ComposingCategory("", 1380, 1005, TemplateMade)
                ComposingCategory("", 1380, 1006, TemplateMade)
                ComposingCategory("", 1380, 1007, TemplateMade)
                ComposingCategory("", 1380, 1008, TemplateMade)
                ComposingCategory("", 1380, 1009, TemplateMade)
                ComposingCategory("", 1380, 1010, TemplateMade)
                ComposingCategory("", 1380, 1030, TemplateMade)
                ComposingCategory("", 1380, 1040, TemplateMade)
                ComposingCategory("", 1380, 1050, TemplateMade)
                ComposingCategory("", 1380, 1060, TemplateMade)
                ComposingCategory("", 1380, 1070, TemplateMade)
                ComposingCategory("", 1380, 1080, TemplateMade)
                ComposingCategory("", 1380, 1200, TemplateMade)
                ComposingCategory("", 1380, 1210, TemplateMade)
                ComposingCategory("", 1380, 1220, TemplateMade)
                ComposingCategory("", 1380, 1230, TemplateMade)
                ComposingCategory("", 1380, 1240, TemplateMade)
                ComposingCategory("", 1380, 1250, TemplateMade)

            ' This case has six 1390 pairs with the same second numbers as SPEECH BUBBLES, 1030 to
            ' 1080. None is passed True.
            Case 18 ' conversation talking bubbles

                ComposingCategory("", 1390, 1030, TemplateMade)
                ComposingCategory("", 1390, 1040, TemplateMade)
                ComposingCategory("", 1390, 1050, TemplateMade)
                ComposingCategory("", 1390, 1060, TemplateMade)
                ComposingCategory("", 1390, 1070, TemplateMade)
                ComposingCategory("", 1390, 1080, TemplateMade)

            ' This case has twenty-three 1395 pairs, 1030 to 1250 in steps of 10 with no gaps,
            ' none passed True. No other case uses 1395.
            Case 19 ' steps

                ComposingCategory("", 1395, 1030, TemplateMade)
                ComposingCategory("", 1395, 1040, TemplateMade)
                ComposingCategory("", 1395, 1050, TemplateMade)
                ComposingCategory("", 1395, 1060, TemplateMade)
                ComposingCategory("", 1395, 1070, TemplateMade)
                ComposingCategory("", 1395, 1080, TemplateMade)
                ComposingCategory("", 1395, 1090, TemplateMade)
                ComposingCategory("", 1395, 1100, TemplateMade)
                ComposingCategory("", 1395, 1110, TemplateMade)
                ComposingCategory("", 1395, 1120, TemplateMade)
                ComposingCategory("", 1395, 1130, TemplateMade)
                ComposingCategory("", 1395, 1140, TemplateMade)
                ComposingCategory("", 1395, 1150, TemplateMade)
                ComposingCategory("", 1395, 1160, TemplateMade)
                ComposingCategory("", 1395, 1170, TemplateMade)
                ComposingCategory("", 1395, 1180, TemplateMade)
                ComposingCategory("", 1395, 1190, TemplateMade)
                ComposingCategory("", 1395, 1200, TemplateMade)
                ComposingCategory("", 1395, 1210, TemplateMade)
                ComposingCategory("", 1395, 1220, TemplateMade)
                ComposingCategory("", 1395, 1230, TemplateMade)
                ComposingCategory("", 1395, 1240, TemplateMade)
                ComposingCategory("", 1395, 1250, TemplateMade)

        End Select

        ' Cleared first so repeated reloads do not add the same entries again. It is then rebuilt
        ' with the same list whatever MenuOf is. The pairs passed True anywhere in the Select
        ' above are exactly the pairs listed here, so adding or dropping a True pair there means
        ' adding or dropping its entry here. A pair is not passed True in every category that
        ' loads it; for example, DOORS loads 1300, 1190 without True while WINDOWS passes it True.
        ModifyBase.Clear()

        ' Each value joins the two numbers of a ComposingCategory call with a dot, so the call
        ' with 1355, 1030 matches "1355.1030".
        ModifyBase.Add(1355, "1355.1030")

        ' Twenty-seven 1300 entries follow in ascending order: 1090 to 1220, 1300 to 1330, 1400 to
        ' 1440 and 1450 to 1480. 1300, 1030 and 1300, 1040 to 1300, 1080 are never passed True, so
        ' none of them appears here.
        ModifyBase.Add(1300, "1300.1090")
        ModifyBase.Add(1300, "1300.1100")
        ModifyBase.Add(1300, "1300.1110")
        ModifyBase.Add(1300, "1300.1120")
        ModifyBase.Add(1300, "1300.1130")
        ModifyBase.Add(1300, "1300.1140")
        ModifyBase.Add(1300, "1300.1150")
        ModifyBase.Add(1300, "1300.1160")
        ModifyBase.Add(1300, "1300.1170")
        ModifyBase.Add(1300, "1300.1180")
        ModifyBase.Add(1300, "1300.1190")
        ModifyBase.Add(1300, "1300.1200")
        ModifyBase.Add(1300, "1300.1210")
        ModifyBase.Add(1300, "1300.1220")
        ModifyBase.Add(1300, "1300.1300")
        ModifyBase.Add(1300, "1300.1310")
        ModifyBase.Add(1300, "1300.1320")
        ModifyBase.Add(1300, "1300.1330")
        ModifyBase.Add(1300, "1300.1400")
        ModifyBase.Add(1300, "1300.1410")
        ModifyBase.Add(1300, "1300.1420")
        ModifyBase.Add(1300, "1300.1430")
        ModifyBase.Add(1300, "1300.1440")
        ' These last four 1300 entries are for the pairs that only WINDOWS loads.
        ModifyBase.Add(1300, "1300.1450")
        ModifyBase.Add(1300, "1300.1460")
        ModifyBase.Add(1300, "1300.1470")
        ModifyBase.Add(1300, "1300.1480")

        ' There are sixteen 1320 entries, listed in ascending order even though both EDGES and
        ' QWERTY ALPHABETS call these pairs in a different order.
        ModifyBase.Add(1320, "1320.1070")
        ModifyBase.Add(1320, "1320.1080")
        ModifyBase.Add(1320, "1320.1090")
        ModifyBase.Add(1320, "1320.1100")
        ModifyBase.Add(1320, "1320.1190")
        ModifyBase.Add(1320, "1320.1200")
        ModifyBase.Add(1320, "1320.1210")
        ModifyBase.Add(1320, "1320.1220")
        ModifyBase.Add(1320, "1320.1230")
        ModifyBase.Add(1320, "1320.1240")
        ModifyBase.Add(1320, "1320.1250")
        ModifyBase.Add(1320, "1320.1260")
        ModifyBase.Add(1320, "1320.1270")
        ModifyBase.Add(1320, "1320.1280")
        ModifyBase.Add(1320, "1320.1310")
        ModifyBase.Add(1320, "1320.1320")

        ' The 1305 entries come after the 1320 ones here, although ALPHABETS and QWERTY ALPHABETS
        ' call their 1305 pairs first. Entries are grouped by the number before the dot, not by
        ' call order.
        ModifyBase.Add(1305, "1305.1030")
        ModifyBase.Add(1305, "1305.1040")
        ModifyBase.Add(1305, "1305.1050")
        ModifyBase.Add(1305, "1305.1060")
        ModifyBase.Add(1305, "1305.1070")
        ModifyBase.Add(1305, "1305.1080")
        ModifyBase.Add(1305, "1305.1090")
        ModifyBase.Add(1305, "1305.1100")
        ModifyBase.Add(1305, "1305.1110")
        ModifyBase.Add(1305, "1305.1120")
        ModifyBase.Add(1305, "1305.1130")
        ModifyBase.Add(1305, "1305.1140")
        ModifyBase.Add(1305, "1305.1150")
        ModifyBase.Add(1305, "1305.1160")
        ModifyBase.Add(1305, "1305.1170")

        ' For these two entries and for 1340.1098 below, the first argument is 1300, while the
        ' number before the dot is 1325 or 1340. Every other entry repeats the number before the
        ' dot as its first argument.
        ModifyBase.Add(1300, "1325.1070")
        ModifyBase.Add(1300, "1325.1317")

        ModifyBase.Add(1300, "1340.1098")

        ' There are nine 1345 entries, all for pairs loaded only by QWERTY ALPHABETS. The 1345
        ' pairs of case 17 have none.
        ModifyBase.Add(1345, "1345.1430")
        ModifyBase.Add(1345, "1345.1440")
        ModifyBase.Add(1345, "1345.2100")
        ModifyBase.Add(1345, "1345.2110")
        ModifyBase.Add(1345, "1345.2120")
        ModifyBase.Add(1345, "1345.2130")
        ModifyBase.Add(1345, "1345.2200")
        ModifyBase.Add(1345, "1345.2210")
        ' This is the last of seventy-one entries, and each string appears once. Nothing in this
        ' list depends on MenuOf, so the same seventy-one entries are present after any reload,
        ' including one for a category with no loading case.
        ModifyBase.Add(1345, "1345.2300")

        ' Stays last so the count covers every group added above and ModifyBase is already
        ' complete when the panel is updated.
        UpdatePanel(ComposingBase.Count) : Exit Sub

    End Sub


#End Region

#End Region

End Class
