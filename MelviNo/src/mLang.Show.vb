' Relabels the main window after a language has been loaded. Its one private routine copies
' translated strings, held in module-level names such as L10000A or Z10010B, into menu items,
' labels, tab captions and panel titles. These belong to frmMain and to its embedded view, shape,
' style and template controls. Control runs top to bottom in a single pass with errors skipped, so
' the strings must already hold the new language when the routine is called. Several strings feed
' more than one item, and one caption is chosen from the language file name instead of from a
' string. The routine finishes by invalidating a few controls, so they repaint only after every
' caption is in place.
Option Strict Off
Option Explicit On


Partial Module mLang

    ''' <summary>
    ''' Private, so only code in mLang can call it; because the module is Partial, that includes
    ''' every other part of mLang. All writes go through frmMain, the form's default instance in
    ''' Visual Basic, so the captions of any other instance of that form stay unchanged.
    ''' </summary>
    Private Sub ShowLanguages()
        ' With Resume Next, any statement that raises an error is skipped and execution goes on
        ' with the next one. This covers a control that does not exist yet, an empty item list or
        ' a null reference. One failure therefore leaves only that caption in its old text instead
        ' of aborting the rest of the relabelling. Err is never read afterwards, so a skipped
        ' assignment leaves no trace other than the unchanged text.
        On Error Resume Next

        ' Only the first entry of CMRF's item collection is renamed. If the collection is empty,
        ' the index error is swallowed by the handler above and nothing changes.
        frmMain.CMRF.Items(0).Text = I10000A

        ' The tab strip is driven through one routine that takes an action word. The sequence here
        ' is one "Clear" with empty text, then seven "Add" calls carrying L10000A to L10060A in
        ' steps of ten, then one "Update" with empty text. Keep that shape when adding a tab: a
        ' new "Add" goes after the last existing Add and before the "Update".
        frmMain.TabAdd(frmMain.OU10, "Clear", "")
        frmMain.TabAdd(frmMain.OU10, "Add", L10000A)
        frmMain.TabAdd(frmMain.OU10, "Add", L10010A)
        frmMain.TabAdd(frmMain.OU10, "Add", L10020A)
        frmMain.TabAdd(frmMain.OU10, "Add", L10030A)
        frmMain.TabAdd(frmMain.OU10, "Add", L10040A)
        frmMain.TabAdd(frmMain.OU10, "Add", L10050A)
        frmMain.TabAdd(frmMain.OU10, "Add", L10060A)
        Dim WorkDir As Boolean = My.Computer.FileSystem.FileExists(Application.StartupPath & "\Admin.txt")
        ' Closes the Clear/Add sequence; like "Clear", it passes an empty string because only the
        ' action word is needed.
        frmMain.TabAdd(frmMain.OU10, "Update", "")

        ' This item takes a key from the K series, unlike its neighbours, so the text comes from a
        ' different block of the language strings.
        frmMain.OpenNewWindowToolStripMenuItem.Text = K10050C
        ' Exit and CloseCreativeStudio both take TM000A, so the two menu entries always show
        ' identical wording, and changing the translation of TM000A renames both.
        frmMain.ExitToolStripMenuItem.Text = TM000A
        frmMain.CloseCreativeStudioToolStripMenuItem.Text = TM000A
        ' The three rotate entries take RT1000A, RT1010A and RT1020A in steps of ten, matching
        ' left, middle and right in the order listed.
        frmMain.RotateFromLeftToolStripMenuItem.Text = RT1000A
        frmMain.RotateOnMiddleToolStripMenuItem.Text = RT1010A
        frmMain.RotateFromRightToolStripMenuItem.Text = RT1020A

        ' Items whose names differ only by a trailing 1 get the same string, so both copies of a
        ' menu entry read alike. A further copy of such an item has to be added here as well, or
        ' it keeps its designer text.
        frmMain.FillObjectWithTextToolStripMenuItem.Text = T10463K
        frmMain.FillObjectWithTextToolStripMenuItem1.Text = T10463K
        frmMain.DrawTextOnPathToolStripMenuItem.Text = T10463L
        frmMain.DrawTextOnPathToolStripMenuItem1.Text = T10463L
        frmMain.HideObjectNotTextToolStripMenuItem.Text = T10463M
        ' Only the copy suffixed 1 of the font-and-size item is set in this block, with T10464M;
        ' the other text items use T10463K to T10463M.
        frmMain.ChangeFontAndSizeToolStripMenuItem1.Text = T10464M

        ' The units menu reads R10000A to R10070A in steps of ten. Keys follow each item rather
        ' than the listing order: To25 and To50 take R10030A and R10040A, EnglishInch R10050A,
        ' Percent R10060A and To75, listed last, R10070A.
        frmMain.PixelToolStripMenuItem.Text = R10000A
        frmMain.MillimeterToolStripMenuItem.Text = R10010A
        frmMain.CentimeterToolStripMenuItem.Text = R10020A
        frmMain.To25ToolStripMenuItem.Text = R10030A
        frmMain.To50ToolStripMenuItem.Text = R10040A
        frmMain.EnglishInchToolStripMenuItem.Text = R10050A
        frmMain.PercentToolStripMenuItem.Text = R10060A
        frmMain.To75ToolStripMenuItem.Text = R10070A

        ' The view control exposes its menu items as members, so they are renamed from here
        ' instead of inside UView1. The three selection entries take SH1050A, SH1060A and SH1070A.
        frmMain.UView1.SelectAllToolStripMenuItem.Text = SH1050A
        frmMain.UView1.SameColorStyleToolStripMenuItem.Text = SH1060A
        frmMain.UView1.SameShapeCodeToolStripMenuItem.Text = SH1070A
        ' This caption has no language string. It is chosen by comparing the language file name
        ' with a single literal. Only the value "Danish.txt" selects the Danish text; any other
        ' value, for example "German.txt", falls to Case Else and gets the English wording.
        ' Another language therefore shows English here unless a further Case is added.
        Select Case LanguagesFile
            Case "Danish.txt"
                ' The literal contains the character æ, so this source file must keep an encoding
                ' that preserves it, or the menu shows a wrong character.
                frmMain.UView1.CountFoundItemsToolStripMenuItem.Text = "Tæl fundet objekter"
            Case Else
                frmMain.UView1.CountFoundItemsToolStripMenuItem.Text = "Count Items Found"
        End Select

        ' UShape1's top entries take S10000A and S10010A, which is why the SP items further down
        ' start at S10020A. S10011A sits between them for the stroke-shape entry.
        frmMain.UShape1.GroupToolStripMenuItem.Text = S10000A
        frmMain.UShape1.AddShapeToolStripMenuItem.Text = S10010A
        frmMain.UShape1.DrawStrokeShapeToolStripMenuItem.Text = S10011A

        ' The freehand submenu mixes key forms: the parent uses S10000X, the items S10012A to
        ' S10019A, then S10019B to S10019H as letter suffixes under the same number.
        frmMain.UShape1.FreehandToolStripMenuItem.Text = S10000X
        frmMain.UShape1.FreehandLockToolStripMenuItem.Text = S10012A
        frmMain.UShape1.FreehandUnlockToolStripMenuItem.Text = S10013A
        frmMain.UShape1.FreehandEditingToolStripMenuItem.Text = S10014A
        frmMain.UShape1.FreehandOpenToolStripMenuItem.Text = S10016A
        frmMain.UShape1.FreehandSaveAsToolStripMenuItem.Text = S10017A
        frmMain.UShape1.FreehandAddPointToolStripMenuItem.Text = S10018A
        frmMain.UShape1.FreehandRemovePointToolStripMenuItem.Text = S10019A
        frmMain.UShape1.FreehandGridfitToolStripMenuItem.Text = S10019B
        frmMain.UShape1.FreehandResumeToolStripMenuItem.Text = S10019C
        frmMain.UShape1.FreehandShowDistanceToolStripMenuItem.Text = S10019D
        frmMain.UShape1.FreehandConnectToolStripMenuItem.Text = S10019E
        frmMain.UShape1.CopyPointToolStripMenuItem.Text = S10019F
        frmMain.UShape1.PastePointToolStripMenuItem.Text = S10019G
        frmMain.UShape1.FreehandAddToolStripMenuItem.Text = S10019H

        ' The draw-as submenu uses the E suffix, with the parent at S10000E and line, curve,
        ' rectangle and ellipse at S10010E to S10040E in steps of ten.
        frmMain.UShape1.FreehandDrawAsToolStripMenuItem.Text = S10000E
        frmMain.UShape1.FreehandDrawAsLineToolStripMenuItem.Text = S10010E
        frmMain.UShape1.FreehandDrawAsCurveToolStripMenuItem.Text = S10020E
        frmMain.UShape1.FreehandDrawAsRectangleToolStripMenuItem.Text = S10030E
        frmMain.UShape1.FreehandDrawAsEllipseToolStripMenuItem.Text = S10040E

        ' Stitch sizes in the item names step by 2 while the keys step by 10, under the parent key
        ' S10000D. Size n takes S10000D plus n/2 times ten. For example, StitchSize8 gives 8/2 = 4
        ' and 4×10 = 40, so S10040D; StitchSize20 gives S10100D.
        frmMain.UShape1.StitchSizeToolStripMenuItem.Text = S10000D
        frmMain.UShape1.StitchSize2ToolStripMenuItem.Text = S10010D
        frmMain.UShape1.StitchSize4ToolStripMenuItem.Text = S10020D
        frmMain.UShape1.StitchSize6ToolStripMenuItem.Text = S10030D
        frmMain.UShape1.StitchSize8ToolStripMenuItem.Text = S10040D
        frmMain.UShape1.StitchSize10ToolStripMenuItem.Text = S10050D
        frmMain.UShape1.StitchSize12ToolStripMenuItem.Text = S10060D
        frmMain.UShape1.StitchSize14ToolStripMenuItem.Text = S10070D
        frmMain.UShape1.StitchSize16ToolStripMenuItem.Text = S10080D
        frmMain.UShape1.StitchSize18ToolStripMenuItem.Text = S10090D
        frmMain.UShape1.StitchSize20ToolStripMenuItem.Text = S10100D

        ' SP items are offset by one slot because S10000A and S10010A are already used above. SPn
        ' takes S10000A plus (n+1)×10: SP01 gets S10020A, and SP19 gets (19+1)×10 = 200, so
        ' S10200A.
        frmMain.UShape1.SP01ToolStripMenuItem.Text = S10020A
        frmMain.UShape1.SP02ToolStripMenuItem.Text = S10030A
        frmMain.UShape1.SP03ToolStripMenuItem.Text = S10040A
        frmMain.UShape1.SP04ToolStripMenuItem.Text = S10050A
        frmMain.UShape1.SP05ToolStripMenuItem.Text = S10060A
        frmMain.UShape1.SP06ToolStripMenuItem.Text = S10070A
        frmMain.UShape1.SP07ToolStripMenuItem.Text = S10080A
        frmMain.UShape1.SP08ToolStripMenuItem.Text = S10090A
        frmMain.UShape1.SP09ToolStripMenuItem.Text = S10100A
        frmMain.UShape1.SP10ToolStripMenuItem.Text = S10110A
        frmMain.UShape1.SP11ToolStripMenuItem.Text = S10120A
        frmMain.UShape1.SP12ToolStripMenuItem.Text = S10130A
        frmMain.UShape1.SP13ToolStripMenuItem.Text = S10140A
        frmMain.UShape1.SP14ToolStripMenuItem.Text = S10150A
        frmMain.UShape1.SP15ToolStripMenuItem.Text = S10160A
        frmMain.UShape1.SP16ToolStripMenuItem.Text = S10170A
        frmMain.UShape1.SP17ToolStripMenuItem.Text = S10180A
        frmMain.UShape1.SP18ToolStripMenuItem.Text = S10190A
        frmMain.UShape1.SP19ToolStripMenuItem.Text = S10200A

        ' The insert-text parent takes S10000B and SN01 to SN06 take S10010B to S10060B, so SNn
        ' maps to n×10 with no offset, unlike the SP items.
        frmMain.UShape1.InsertTextToolStripMenuItem.Text = S10000B
        frmMain.UShape1.SN01ToolStripMenuItem.Text = S10010B
        frmMain.UShape1.SN02ToolStripMenuItem.Text = S10020B
        frmMain.UShape1.SN03ToolStripMenuItem.Text = S10030B
        frmMain.UShape1.SN04ToolStripMenuItem.Text = S10040B
        frmMain.UShape1.SN05ToolStripMenuItem.Text = S10050B
        frmMain.UShape1.SN06ToolStripMenuItem.Text = S10060B

        ' The calendar parent and the this-month entry take CA1220A and CA1210A, numbered above
        ' the month strings used below.
        frmMain.UShape1.CalendarToolStripMenuItem.Text = CA1220A
        frmMain.UShape1.ThisMonthToolStripMenuItem.Text = CA1210A
        ' Each month caption joins CA1200A, a single space and a month name from CA1080A to
        ' CA1190A in steps of ten. January is 1080 and December is 1080 + 11×10 = 1190. If CA1200A
        ' held "Add" and CA1080A held "January", this item would read "Add January".
        frmMain.UShape1.AddJanuaryToolStripMenuItem.Text = CA1200A & " " & CA1080A
        frmMain.UShape1.AddFebruaryToolStripMenuItem.Text = CA1200A & " " & CA1090A
        frmMain.UShape1.AddMarchToolStripMenuItem.Text = CA1200A & " " & CA1100A
        frmMain.UShape1.AddAprilToolStripMenuItem.Text = CA1200A & " " & CA1110A
        frmMain.UShape1.AddMayToolStripMenuItem.Text = CA1200A & " " & CA1120A
        frmMain.UShape1.AddJuneToolStripMenuItem.Text = CA1200A & " " & CA1130A
        frmMain.UShape1.AddJulyToolStripMenuItem.Text = CA1200A & " " & CA1140A
        frmMain.UShape1.AddAugustToolStripMenuItem.Text = CA1200A & " " & CA1150A
        frmMain.UShape1.AddSeptemberToolStripMenuItem.Text = CA1200A & " " & CA1160A
        frmMain.UShape1.AddOctoberToolStripMenuItem.Text = CA1200A & " " & CA1170A
        frmMain.UShape1.AddNovemberToolStripMenuItem.Text = CA1200A & " " & CA1180A
        frmMain.UShape1.AddDecemberToolStripMenuItem.Text = CA1200A & " " & CA1190A
        ' Calendar settings take CA1230A, after the prefix and the two entries above.
        frmMain.UShape1.CalendarSettingsToolStripMenuItem.Text = CA1230A

        ' UShape1, UStyle1 and UStyle2 each receive the same Guardian.ShowHelpInterface value
        ' through ToolTipHelp, once their captions in this routine have been written.
        frmMain.UShape1.ToolTipHelp(Guardian.ShowHelpInterface)

        ' The texture submenu of the first style control uses the OL series, with None and
        ' Settings at OL1005A and OL1006A before the shape textures from OL1010A.
        frmMain.UStyle1.TextureToolStripMenuItem.Text = OL1000A
        frmMain.UStyle1.NoneTextureToolStripMenuItem.Text = OL1005A
        frmMain.UStyle1.TextureSettingsToolStripMenuItem.Text = OL1006A
        frmMain.UStyle1.CircleTextureToolStripMenuItem.Text = OL1010A
        frmMain.UStyle1.SquareTextureToolStripMenuItem.Text = OL1011A
        frmMain.UStyle1.StripeTextureToolStripMenuItem.Text = OL1020A
        frmMain.UStyle1.HeartTextureToolStripMenuItem.Text = OL1030A
        frmMain.UStyle1.StarTextureToolStripMenuItem.Text = OL1040A
        frmMain.UStyle1.TextureFromImageToolStripMenuItem.Text = OL1050A

        ' The style menu runs one key sequence, Y10000A to Y10490A in steps of ten. The category
        ' headers Letters, Smoke, CartoonArt, SkinColors and FabricPattern are interleaved in it
        ' with the SH items, so an SH item's number does not give its key directly.
        frmMain.UStyle1.MenuToolStripMenuItem.Text = Y10000A
        frmMain.UStyle1.SH01ToolStripMenuItem.Text = Y10010A
        frmMain.UStyle1.SH02ToolStripMenuItem.Text = Y10020A
        frmMain.UStyle1.SH03ToolStripMenuItem.Text = Y10030A
        frmMain.UStyle1.SH04ToolStripMenuItem.Text = Y10040A
        frmMain.UStyle1.SH05ToolStripMenuItem.Text = Y10050A
        frmMain.UStyle1.SH06ToolStripMenuItem.Text = Y10060A
        frmMain.UStyle1.SH07ToolStripMenuItem.Text = Y10070A
        frmMain.UStyle1.SH08ToolStripMenuItem.Text = Y10080A
        frmMain.UStyle1.SH09ToolStripMenuItem.Text = Y10090A
        frmMain.UStyle1.SH10ToolStripMenuItem.Text = Y10100A
        frmMain.UStyle1.SH11ToolStripMenuItem.Text = Y10110A
        ' Letters takes Y10120A, in the middle of the SH sequence, so the keys shift by one slot
        ' after it. SH11 is Y10110A, but SH12 is Y10130A rather than Y10120A; the later headers
        ' shift the mapping again in the same way.
        frmMain.UStyle1.LettersToolStripMenuItem.Text = Y10120A
        frmMain.UStyle1.SH12ToolStripMenuItem.Text = Y10130A
        frmMain.UStyle1.SH13ToolStripMenuItem.Text = Y10140A
        frmMain.UStyle1.SH14ToolStripMenuItem.Text = Y10150A
        frmMain.UStyle1.SH15ToolStripMenuItem.Text = Y10160A
        frmMain.UStyle1.SH16ToolStripMenuItem.Text = Y10170A
        frmMain.UStyle1.SH17ToolStripMenuItem.Text = Y10180A
        frmMain.UStyle1.SH18ToolStripMenuItem.Text = Y10190A
        frmMain.UStyle1.SH19ToolStripMenuItem.Text = Y10200A
        frmMain.UStyle1.SH20ToolStripMenuItem.Text = Y10210A
        frmMain.UStyle1.SmokeToolStripMenuItem.Text = Y10220A
        frmMain.UStyle1.SH21ToolStripMenuItem.Text = Y10230A
        frmMain.UStyle1.SH22ToolStripMenuItem.Text = Y10240A
        frmMain.UStyle1.SH23ToolStripMenuItem.Text = Y10250A
        frmMain.UStyle1.SH24ToolStripMenuItem.Text = Y10260A
        frmMain.UStyle1.SH25ToolStripMenuItem.Text = Y10270A
        frmMain.UStyle1.SH26ToolStripMenuItem.Text = Y10280A
        frmMain.UStyle1.SH27ToolStripMenuItem.Text = Y10290A
        frmMain.UStyle1.SH28ToolStripMenuItem.Text = Y10300A
        frmMain.UStyle1.SH29ToolStripMenuItem.Text = Y10310A
        frmMain.UStyle1.SH30ToolStripMenuItem.Text = Y10320A
        frmMain.UStyle1.SH31ToolStripMenuItem.Text = Y10330A
        frmMain.UStyle1.CartoonArtToolStripMenuItem.Text = Y10340A
        frmMain.UStyle1.SH32ToolStripMenuItem.Text = Y10350A
        frmMain.UStyle1.SH33ToolStripMenuItem.Text = Y10360A
        frmMain.UStyle1.SH34ToolStripMenuItem.Text = Y10370A
        frmMain.UStyle1.SH35ToolStripMenuItem.Text = Y10380A
        frmMain.UStyle1.SkinColorsToolStripMenuItem.Text = Y10390A
        frmMain.UStyle1.SH39ToolStripMenuItem.Text = Y10400A
        frmMain.UStyle1.SH40ToolStripMenuItem.Text = Y10410A
        frmMain.UStyle1.SH41ToolStripMenuItem.Text = Y10420A
        frmMain.UStyle1.SH42ToolStripMenuItem.Text = Y10430A
        frmMain.UStyle1.SH43ToolStripMenuItem.Text = Y10440A
        frmMain.UStyle1.FabricPatternToolStripMenuItem.Text = Y10450A
        frmMain.UStyle1.SH44ToolStripMenuItem.Text = Y10460A
        frmMain.UStyle1.SH45ToolStripMenuItem.Text = Y10470A
        frmMain.UStyle1.SH46ToolStripMenuItem.Text = Y10480A
        frmMain.UStyle1.SH47ToolStripMenuItem.Text = Y10490A
        ' Option entries use the B suffix from Y10000B, with Y10015B and Y10041B slotted between
        ' the tens. The removal and clone-data entries use the C suffix from Y10000C.
        frmMain.UStyle1.OptionsToolStripMenuItem.Text = Y10000B
        frmMain.UStyle1.StyleViewToolStripMenuItem.Text = Y10010B
        frmMain.UStyle1.ShowTwinColorboxToolStripMenuItem.Text = Y10015B
        frmMain.UStyle1.UseSheetsForTextToolStripMenuItem.Text = Y10020B
        frmMain.UStyle1.OpenStyleFileToolStripMenuItem.Text = Y10030B
        frmMain.UStyle1.KeepShapeStyleToolStripMenuItem.Text = Y10040B
        frmMain.UStyle1.KeepPenSizeToolStripMenuItem.Text = Y10041B
        frmMain.UStyle1.CloneSettingsToolStripMenuItem.Text = Y10050B
        frmMain.UStyle1.ColorAllLinksToolStripMenuItem.Text = Y10060B
        frmMain.UStyle1.RemoveStyleToolStripMenuItem.Text = Y10000C
        frmMain.UStyle1.ClearTheListToolStripMenuItem.Text = Y10010C
        frmMain.UStyle1.OpenCloneDataToolStripMenuItem.Text = Y10020C
        ' OP1120A is shared by four items: this one, its twin in UStyle2, and the two transparency
        ' items on the main form further down.
        frmMain.UStyle1.TransparentBackgroundToolStripMenuItem.Text = OP1120A
        frmMain.UStyle1.ToolTipHelp(Guardian.ShowHelpInterface)

        ' The second style control is relabelled line for line with the same keys as the first. A
        ' key changed or added in one block is not picked up by the other, so the two blocks have
        ' to be kept in step by hand.
        frmMain.UStyle2.MenuToolStripMenuItem.Text = Y10000A
        frmMain.UStyle2.SH01ToolStripMenuItem.Text = Y10010A
        frmMain.UStyle2.SH02ToolStripMenuItem.Text = Y10020A
        frmMain.UStyle2.SH03ToolStripMenuItem.Text = Y10030A
        frmMain.UStyle2.SH04ToolStripMenuItem.Text = Y10040A
        frmMain.UStyle2.SH05ToolStripMenuItem.Text = Y10050A
        frmMain.UStyle2.SH06ToolStripMenuItem.Text = Y10060A
        frmMain.UStyle2.SH07ToolStripMenuItem.Text = Y10070A
        frmMain.UStyle2.SH08ToolStripMenuItem.Text = Y10080A
        frmMain.UStyle2.SH09ToolStripMenuItem.Text = Y10090A
        frmMain.UStyle2.SH10ToolStripMenuItem.Text = Y10100A
        frmMain.UStyle2.SH11ToolStripMenuItem.Text = Y10110A
        frmMain.UStyle2.LettersToolStripMenuItem.Text = Y10120A
        frmMain.UStyle2.SH12ToolStripMenuItem.Text = Y10130A
        frmMain.UStyle2.SH13ToolStripMenuItem.Text = Y10140A
        frmMain.UStyle2.SH14ToolStripMenuItem.Text = Y10150A
        frmMain.UStyle2.SH15ToolStripMenuItem.Text = Y10160A
        frmMain.UStyle2.SH16ToolStripMenuItem.Text = Y10170A
        frmMain.UStyle2.SH17ToolStripMenuItem.Text = Y10180A
        frmMain.UStyle2.SH18ToolStripMenuItem.Text = Y10190A
        frmMain.UStyle2.SH19ToolStripMenuItem.Text = Y10200A
        frmMain.UStyle2.SH20ToolStripMenuItem.Text = Y10210A
        frmMain.UStyle2.SmokeToolStripMenuItem.Text = Y10220A
        frmMain.UStyle2.SH21ToolStripMenuItem.Text = Y10230A
        frmMain.UStyle2.SH22ToolStripMenuItem.Text = Y10240A
        frmMain.UStyle2.SH23ToolStripMenuItem.Text = Y10250A
        frmMain.UStyle2.SH24ToolStripMenuItem.Text = Y10260A
        frmMain.UStyle2.SH25ToolStripMenuItem.Text = Y10270A
        frmMain.UStyle2.SH26ToolStripMenuItem.Text = Y10280A
        frmMain.UStyle2.SH27ToolStripMenuItem.Text = Y10290A
        frmMain.UStyle2.SH28ToolStripMenuItem.Text = Y10300A
        frmMain.UStyle2.SH29ToolStripMenuItem.Text = Y10310A
        frmMain.UStyle2.SH30ToolStripMenuItem.Text = Y10320A
        frmMain.UStyle2.SH31ToolStripMenuItem.Text = Y10330A
        frmMain.UStyle2.CartoonArtToolStripMenuItem.Text = Y10340A
        frmMain.UStyle2.SH32ToolStripMenuItem.Text = Y10350A
        frmMain.UStyle2.SH33ToolStripMenuItem.Text = Y10360A
        frmMain.UStyle2.SH34ToolStripMenuItem.Text = Y10370A
        frmMain.UStyle2.SH35ToolStripMenuItem.Text = Y10380A
        frmMain.UStyle2.SkinColorsToolStripMenuItem.Text = Y10390A
        frmMain.UStyle2.SH39ToolStripMenuItem.Text = Y10400A
        frmMain.UStyle2.SH40ToolStripMenuItem.Text = Y10410A
        frmMain.UStyle2.SH41ToolStripMenuItem.Text = Y10420A
        frmMain.UStyle2.SH42ToolStripMenuItem.Text = Y10430A
        frmMain.UStyle2.SH43ToolStripMenuItem.Text = Y10440A
        frmMain.UStyle2.FabricPatternToolStripMenuItem.Text = Y10450A
        frmMain.UStyle2.SH44ToolStripMenuItem.Text = Y10460A
        frmMain.UStyle2.SH45ToolStripMenuItem.Text = Y10470A
        frmMain.UStyle2.SH46ToolStripMenuItem.Text = Y10480A
        frmMain.UStyle2.SH47ToolStripMenuItem.Text = Y10490A
        frmMain.UStyle2.OptionsToolStripMenuItem.Text = Y10000B
        frmMain.UStyle2.StyleViewToolStripMenuItem.Text = Y10010B
        frmMain.UStyle2.ShowTwinColorboxToolStripMenuItem.Text = Y10015B
        frmMain.UStyle2.UseSheetsForTextToolStripMenuItem.Text = Y10020B
        frmMain.UStyle2.OpenStyleFileToolStripMenuItem.Text = Y10030B
        frmMain.UStyle2.KeepShapeStyleToolStripMenuItem.Text = Y10040B
        frmMain.UStyle2.KeepPenSizeToolStripMenuItem.Text = Y10041B
        frmMain.UStyle2.CloneSettingsToolStripMenuItem.Text = Y10050B
        frmMain.UStyle2.ColorAllLinksToolStripMenuItem.Text = Y10060B
        frmMain.UStyle2.RemoveStyleToolStripMenuItem.Text = Y10000C
        frmMain.UStyle2.ClearTheListToolStripMenuItem.Text = Y10010C
        frmMain.UStyle2.OpenCloneDataToolStripMenuItem.Text = Y10020C
        frmMain.UStyle2.TransparentBackgroundToolStripMenuItem.Text = OP1120A
        frmMain.UStyle2.ToolTipHelp(Guardian.ShowHelpInterface)

        ' The templates control relabels itself through its own UpdateLanguages method, so none of
        ' its captions are assigned in this routine.
        frmMain.UTemplates1.UpdateLanguages()

        ' The first group of side labels takes A10000A to A10040A in steps of ten, in name order
        ' LM1A to LM1E.
        frmMain.LM1A.Text = A10000A
        frmMain.LM1B.Text = A10010A
        frmMain.LM1C.Text = A10020A
        frmMain.LM1D.Text = A10030A
        frmMain.LM1E.Text = A10040A

        ' PALBn takes A10000B plus (n−1)×10 as its Title, a property of these panels rather than
        ' Text. For example, PALB13 gets (13−1)×10 = 120, so A10120B.
        frmMain.PALB1.Title = A10000B
        frmMain.PALB2.Title = A10010B
        frmMain.PALB3.Title = A10020B
        frmMain.PALB4.Title = A10030B
        frmMain.PALB5.Title = A10040B
        frmMain.PALB6.Title = A10050B
        frmMain.PALB7.Title = A10060B
        frmMain.PALB8.Title = A10070B
        frmMain.PALB9.Title = A10080B
        frmMain.PALB10.Title = A10090B
        frmMain.PALB11.Title = A10100B
        frmMain.PALB12.Title = A10110B
        frmMain.PALB13.Title = A10120B

        frmMain.LM2A.Text = B10000A
        frmMain.LM2B.Text = B10010A
        frmMain.LM2C.Text = B10020A
        frmMain.LM2D.Text = B10030A
        frmMain.LM2E.Text = B10040A

        ' CHVP takes B10011B, slotted between B10010B and B10020B, so its wording sits in the same
        ' B block as its neighbours.
        frmMain.CHLC.Title = B10000B
        frmMain.CVIS.Title = B10010B
        frmMain.CHVP.Title = B10011B

        ' The label names come from their numbering, not from the screen order; the keys B10020B
        ' to B10050B run in the order listed here.
        frmMain.Label16.Text = B10020B
        frmMain.Label15.Text = B10030B
        frmMain.Label24.Text = B10040B
        frmMain.Label8.Text = B10050B

        frmMain.LROA.Text = B10060B
        frmMain.LROB.Text = B10070B

        frmMain.CHMA.Title = B10080B
        frmMain.CHMB.Title = B10090B
        frmMain.CHMC.Title = B10100B

        ' The name letters do not follow the key order: LM3B takes C10000A and LM3A takes C10010A.
        frmMain.LM3B.Text = C10000A
        frmMain.LM3A.Text = C10010A
        frmMain.LM3C.Text = C10020A
        frmMain.LM3D.Text = C10030A
        frmMain.LM3F.Text = C10040A
        frmMain.LM3G.Text = C10050A

        ' PALC1 takes C10000B but PALC2 jumps to C10030B, and the checkbox and a label sit between
        ' PALC2 and PALC3. The mapping has to be read item by item.
        frmMain.PALC1.Title = C10000B
        frmMain.PALC2.Title = C10030B
        frmMain.CHFM.Title = C10040B
        frmMain.CHIT.Title = C10050B
        frmMain.Label63.Text = C10060B
        frmMain.PALC3.Title = C10070B
        frmMain.PALC4.Title = C10080B
        frmMain.PALC5.Title = C10090B

        frmMain.LM4A.Text = D10000A
        frmMain.LM4B.Text = D10010A
        frmMain.LM4C.Text = D10020A
        frmMain.LM4D.Text = D10030A
        frmMain.LM4E.Text = D10040A
        frmMain.LM4F.Text = D10050A

        frmMain.Label30.Text = D10000B
        frmMain.Label29.Text = D10010B
        frmMain.LRTA.Text = D10020B
        frmMain.LRTB.Text = D10030B

        ' PALD4 takes D10061B, slotted after D10060B, and the next entry takes D10062B.
        frmMain.PALD1.Title = D10040B
        frmMain.PALD2.Title = D10050B
        frmMain.PALD3.Title = D10060B
        frmMain.PALD4.Title = D10061B
        ' The menu item suffixed 1 gets D10062B here, while the item of the same stem without the
        ' suffix gets Z10559C further down. Unlike the other suffixed pairs, these two captions
        ' can differ.
        frmMain.InsertCheckboxToolStripMenuItem1.Text = D10062B

        frmMain.LM5A.Text = E10000A
        frmMain.LM5B.Text = E10010A
        frmMain.LM5C.Text = E10020A
        frmMain.LM5D.Text = E10030A
        frmMain.LM5E.Text = E10040A

        ' The single panel title takes E10001B, one step off the tens, while the labels below use
        ' E10000B to E10030B.
        frmMain.PALE1.Title = E10001B
        frmMain.Label37.Text = E10000B
        frmMain.Label65.Text = E10010B
        frmMain.Label27.Text = E10020B
        frmMain.Label31.Text = E10030B

        ' This group starts at F10010A, not at F10000A, and has no LM6B entry.
        frmMain.LM6A.Text = F10010A
        frmMain.LM6C.Text = F10020A
        frmMain.LM6D.Text = F10030A
        frmMain.LM6E.Text = F10040A
        frmMain.LM6F.Text = F10050A

        ' The PALG titles take F-series B keys, while the PALF titles below take G-series keys;
        ' the panel letters do not match the key letters.
        frmMain.PALG2.Title = F10020B

        frmMain.CHDE.Title = F10040B
        frmMain.CHSG.Title = F10050B
        frmMain.CHSF.Title = F10080B

        frmMain.PALG3.Title = F10090B

        ' PALF titles follow the listing order rather than the panel numbers. PALF7 takes G10050A
        ' before PALF6 takes G10060A, and PALF10 takes G10070A.
        frmMain.PALF1.Title = G10000A
        frmMain.PALF3.Title = G10020A
        frmMain.PALF4.Title = G10030A
        frmMain.PALF5.Title = G10040A
        frmMain.PALF7.Title = G10050A
        frmMain.PALF6.Title = G10060A
        frmMain.PALF10.Title = G10070A

        frmMain.PALF8.Title = G10080A
        frmMain.PALF9.Title = G10090A
        ' PALF11 takes LO1110A from another series instead of continuing the G keys.
        frmMain.PALF11.Title = LO1110A

        ' PALF12 reuses G10090A, the same string as PALF9, so both panels always show the same
        ' title.
        frmMain.PALF12.Title = G10090A

        ' The LE labels read M10000A to M10080A in steps of ten; because LE02 is not assigned,
        ' LE03 takes M10010A.
        frmMain.LE01.Text = M10000A
        frmMain.LE03.Text = M10010A
        frmMain.LE04.Text = M10020A
        frmMain.LE05.Text = M10030A
        frmMain.LE06.Text = M10040A
        frmMain.LE07.Text = M10050A
        frmMain.LE08.Text = M10060A
        frmMain.LE09.Text = M10070A
        frmMain.LE10.Text = M10080A

        ' The O keys are assigned in label-listing order with a jump from O10010A to O10050A, so
        ' the label numbers give no clue to the key.
        frmMain.Label7.Text = O10000A
        frmMain.Label3.Text = O10010A
        frmMain.Label1.Text = O10050A
        frmMain.Label17.Text = O10060A
        frmMain.Label11.Text = O10070A
        frmMain.Label10.Text = O10080A
        frmMain.Label4.Text = O10090A
        frmMain.Label60.Text = O10100A
        frmMain.Label44.Text = O10110A
        frmMain.Label45.Text = O10120A
        frmMain.Label5.Text = O10130A
        frmMain.Label2.Text = O10140A

        ' The texture-change entries use HA1000A to HA1040A; the two SMO entries use the B suffix
        ' and the RFL entries the D suffix of the same HA series.
        frmMain.StandardShapeTextureToolStripMenuItem.Text = HA1000A
        frmMain.ChangeLineTextureToolStripMenuItem.Text = HA1010A
        frmMain.ChangeEdgeTextureToolStripMenuItem.Text = HA1020A

        frmMain.ChangeGlowTextureToolStripMenuItem.Text = HA1030A
        frmMain.ChangeShadowTextureToolStripMenuItem.Text = HA1040A

        frmMain.SMO01ToolStripMenuItem.Text = HA1000B
        frmMain.SMO02ToolStripMenuItem.Text = HA1010B

        ' RFLnn takes HA1000D plus nn×10, so RFL00 is HA1000D and RFL06 is HA1060D.
        frmMain.RFL00ToolStripMenuItem.Text = HA1000D
        frmMain.RFL01ToolStripMenuItem.Text = HA1010D
        frmMain.RFL02ToolStripMenuItem.Text = HA1020D
        frmMain.RFL03ToolStripMenuItem.Text = HA1030D
        frmMain.RFL04ToolStripMenuItem.Text = HA1040D
        frmMain.RFL05ToolStripMenuItem.Text = HA1050D
        frmMain.RFL06ToolStripMenuItem.Text = HA1060D

        ' LR01 to LR04 take T10000A to T10030A, so LRn maps to (n−1)×10.
        frmMain.LR01.Text = T10000A
        frmMain.LR02.Text = T10010A
        frmMain.LR03.Text = T10020A
        frmMain.LR04.Text = T10030A

        ' The context menu for objects starts the Z series. Copy, paste, cut and delete take
        ' Z10000A, Z10010A, Z10011A and Z10020A.
        frmMain.CopyObjectToolStripMenuItem.Text = Z10000A
        frmMain.PasteShapesToolStripMenuItem.Text = Z10010A
        frmMain.CutShapesToolStripMenuItem.Text = Z10011A
        frmMain.DeleteObjectToolStripMenuItem.Text = Z10020A

        frmMain.StyleToolStripMenuItem.Text = Z10030A
        frmMain.CopyOnlyColorsToolStripMenuItem.Text = Z10040A
        frmMain.CopyOnlyStyleToolStripMenuItem.Text = Z10050A
        frmMain.CopyStyleColorToolStripMenuItem.Text = Z10060A
        frmMain.PasteStyleToolStripMenuItem.Text = Z10070A
        ' Variant and clone-data entries take Z10076A to Z10079A, slotted between Z10070A and
        ' Z10080A.
        frmMain.AddToVariantToolStripMenuItem.Text = Z10076A
        frmMain.EditInVariantToolStripMenuItem.Text = Z10077A
        frmMain.SaveCloneDataToToolStripMenuItem.Text = Z10078A
        frmMain.OpenCloneDataFromToolStripMenuItem.Text = Z10079A

        frmMain.ColorsToolStripMenuItem.Text = Z10080A
        frmMain.CopyColorToolStripMenuItem.Text = Z10090A
        frmMain.CopyHtmlToClipboardToolStripMenuItem.Text = Z10091A
        frmMain.PasteColorToolStripMenuItem.Text = Z10100A
        frmMain.DynamicOpacityToolStripMenuItem.Text = Z10110A
        frmMain.ColorLevelsPlusToolStripMenuItem.Text = Z10120A
        frmMain.ColorLevelsMinusToolStripMenuItem.Text = Z10130A
        frmMain.CloneColorsToolStripMenuItem.Text = Z10135A
        frmMain.CloneSettingsToolStripMenuItem.Text = Z10136A
        frmMain.ColorSelectionToolStripMenuItem.Text = Z10137A
        frmMain.ColorFromPointToolStripMenuItem1.Text = Z10138A
        frmMain.DetectSameColorToolStripMenuItem.Text = Z10139A

        frmMain.ImageToolStripMenuItem.Text = Z10140A
        frmMain.CopyImageToolStripMenuItem.Text = Z10150A
        frmMain.PasteImageToolStripMenuItem.Text = Z10160A
        frmMain.OpenImageToolStripMenuItem.Text = Z10170A
        frmMain.InsertBackgroundImageToolStripMenuItem.Text = Z10171A
        frmMain.SaveImageToolStripMenuItem.Text = Z10180A
        frmMain.ClearImageToolStripMenuItem.Text = Z10181A
        frmMain.EditImageToolStripMenuItem.Text = Z10182A
        frmMain.UsingTransparentToolStripMenuItem.Text = Z10183A
        frmMain.InsertClipartToolStripMenuItem.Text = Z10184A
        frmMain.FullImageMarkToolStripMenuItem.Text = Z10185A
        frmMain.SaveFrameContentToolStripMenuItem.Text = Z10186A
        frmMain.SetAsDesktopWallpaperToolStripMenuItem.Text = Z10187A
        frmMain.MakeImageTransparentToolStripMenuItem.Text = Z10188A
        ' Under the number Z10189 the items are told apart only by the letter suffix, used in the
        ' order A, X, Y, Z, then B to M.
        frmMain.FindShapesArrayToolStripMenuItem.Text = Z10189A
        frmMain.SelectAreaToolStripMenuItem.Text = Z10189X
        frmMain.SelectSingleAreaToolStripMenuItem.Text = Z10189Y
        frmMain.SelectLinksAreaToolStripMenuItem.Text = Z10189Z
        ' Both copies of the links-area item take Z10189Z, the same pattern as other items with a
        ' trailing 1.
        frmMain.SelectLinksAreaToolStripMenuItem1.Text = Z10189Z
        frmMain.ImportFromScannerToolStripMenuItem.Text = Z10189B
        frmMain.ScanOptionsToolStripMenuItem.Text = Z10189C
        frmMain.ScanAsDocumentToolStripMenuItem.Text = Z10189D
        frmMain.ScanOutputDirectoryToolStripMenuItem.Text = Z10189E

        frmMain.AlignImageToolStripMenuItem.Text = Z10189H
        frmMain.PlaceImageToTheMiddleToolStripMenuItem.Text = Z10189I
        frmMain.PlaceImageToMiddleTopToolStripMenuItem.Text = Z10189J
        frmMain.PlaceImageToMiddleBottomToolStripMenuItem.Text = Z10189K
        frmMain.RemoveSelectedArea.Text = Z10189L
        frmMain.CropSelectedArea.Text = Z10189M

        frmMain.ShapePositionToolStripMenuItem.Text = Z10190A
        frmMain.FullStretchToolStripMenuItem.Text = Z10200A
        frmMain.LeftMarginToolStripMenuItem.Text = Z10210A
        frmMain.MidMarginToolStripMenuItem.Text = Z10220A
        frmMain.RightMarginToolStripMenuItem.Text = Z10230A
        frmMain.MultipleResizeToolStripMenuItem.Text = Z10240A
        frmMain.SquareShapeToolStripMenuItem.Text = Z10260A
        frmMain.SquareRatioToolStripMenuItem.Text = Z10261A


        frmMain.ZorderToolStripMenuItem.Text = Z10270A
        frmMain.SendBackwardToolStripMenuItem.Text = Z10280A
        frmMain.SendForwardToolStripMenuItem.Text = Z10290A
        frmMain.SendToBackToolStripMenuItem.Text = Z10300A
        frmMain.BringToFrontToolStripMenuItem.Text = Z10310A
        ' The link-only z-order items reuse Z10300A and Z10310A from the general send-to-back and
        ' bring-to-front entries, so they show the same words.
        frmMain.SendLinksToBackToolStripMenuItem.Text = Z10300A
        frmMain.BringLinksToFrontToolStripMenuItem.Text = Z10310A

        frmMain.LinksToolStripMenuItem.Text = Z10320A
        frmMain.CopyLinksToolStripMenuItem.Text = Z10330A
        frmMain.PasteLinksToolStripMenuItem.Text = Z10340A
        frmMain.LinkShapesToolStripMenuItem.Text = Z10350A
        frmMain.UnlinkShapesToolStripMenuItem.Text = Z10360A

        frmMain.MarkLinksToolStripMenuItem.Text = Z10370A
        frmMain.DeleteAllLinksToolStripMenuItem.Text = Z10380A
        frmMain.UndoToolStripMenuItem.Text = Z10390A
        frmMain.ShowToolStripMenuItem.Text = Z10400A
        frmMain.RawShapesToolStripMenuItem.Text = Z10410A
        frmMain.MoreColorsToolStripMenuItem.Text = Z10420A
        frmMain.ImageToolboxToolStripMenuItem.Text = Z10425A
        frmMain.ColorToolboxToolStripMenuItem.Text = Z10426A

        frmMain.MarkAllToolStripMenuItem.Text = Z10430A
        frmMain.DeselectToolStripMenuItem.Text = Z10440A
        frmMain.GridToolStripMenuItem.Text = Z10450A
        frmMain.ShowGridToolStripMenuItem.Text = Z10460A
        ' Both show-grid items take Z10460A; changing that string renames them together.
        frmMain.ShowGridToolStripMenuItem1.Text = Z10460A
        frmMain.AlignmentToGridToolStripMenuItem.Text = Z10470A
        frmMain.AlignmentOnlyXaxisToolStripMenuItem.Text = Z10480A
        frmMain.AlignmentOnlyYaxisToolStripMenuItem.Text = Z10490A
        frmMain.AlignmentSelectedToGridToolStripMenuItem.Text = Z10500A
        frmMain.AlignmentAllToGridToolStripMenuItem.Text = Z10510A
        frmMain.AlignmentAutoSelectedToolStripMenuItem.Text = Z10511A
        ' The label-columns entry takes CO1000A from its own series, although it sits among the
        ' Z-series grid and text items.
        frmMain.AddLabelColumnsToolStripMenuItem.Text = CO1000A
        frmMain.TextToolStripMenuItem.Text = Z10520A
        frmMain.DynamicTextResizeToolStripMenuItem.Text = Z10530A
        frmMain.GraphicLabelHelpToolStripMenuItem.Text = Z10531A
        frmMain.EditShapeTextToolStripMenuItem.Text = Z10540A
        frmMain.InsertNewTextToolStripMenuItem.Text = Z10550A
        frmMain.CenterLabelTextToolStripMenuItem.Text = Z10551A
        frmMain.SelectAllTextLabelsToolStripMenuItem.Text = Z10552A
        frmMain.CalculateAndInsertToolStripMenuItem.Text = Z10553A
        frmMain.AddATextboxToolStripMenuItem.Text = Z10554A
        frmMain.ClearFormTextToolStripMenuItem.Text = Z10555A
        frmMain.ExportToFileToolStripMenuItem.Text = Z10556A
        frmMain.RemoveCalculationToolStripMenuItem.Text = Z10557A
        frmMain.DrawRoundedCornersToolStripMenuItem.Text = Z10558A
        frmMain.ShowTextboxGrabpointToolStripMenuItem.Text = Z10559A
        frmMain.SelectAllTextBoxesToolStripMenuItem.Text = Z10559B
        frmMain.InsertCheckboxToolStripMenuItem.Text = Z10559C
        frmMain.TextFormStyleToolStripMenuItem.Text = Z10559E
        frmMain.TextboxOptionsToolStripMenuItem.Text = Z10559F
        frmMain.DontPrintZeroValuesToolStripMenuItem.Text = Z10559G

        ' The parent takes Z20000A. The code item k, with no suffix counted as 0, takes Z20010A
        ' plus k×10. For example, CodeToolStripMenuItem3 gets Z20040A and CodeToolStripMenuItem5
        ' gets Z20060A.
        frmMain.CalculateCodeToolStripMenuItem.Text = Z20000A
        frmMain.CodeToolStripMenuItem.Text = Z20010A
        frmMain.CodeToolStripMenuItem1.Text = Z20020A
        frmMain.CodeToolStripMenuItem2.Text = Z20030A
        frmMain.CodeToolStripMenuItem3.Text = Z20040A
        frmMain.CodeToolStripMenuItem4.Text = Z20050A
        frmMain.CodeToolStripMenuItem5.Text = Z20060A

        frmMain.ShapeAlignToolStripMenuItem.Text = Z10600A
        frmMain.AlignToTopToolStripMenuItem.Text = Z10610A
        frmMain.AlignToRightToolStripMenuItem.Text = Z10620A
        frmMain.AlignToBottomToolStripMenuItem.Text = Z10630A
        frmMain.AlignToLeftToolStripMenuItem.Text = Z10640A
        frmMain.AlignToFillToolStripMenuItem.Text = Z10650A

        ' The File menu uses the B suffix of the Z series from Z10000B to Z10160B, with Z10011B
        ' and Z10025B slotted between the tens.
        frmMain.FileToolStripMenuItem.Text = Z10000B
        frmMain.NewToolStripMenuItem.Text = Z10010B
        frmMain.NewEmptyProjectToolStripMenuItem.Text = Z10011B
        frmMain.OpenToolStripMenuItem.Text = Z10020B
        frmMain.ShowWizardToolStripMenuItem.Text = Z10025B
        frmMain.SaveToolStripMenuItem.Text = Z10030B
        frmMain.SaveAsToolStripMenuItem.Text = Z10040B
        frmMain.PrintNowToolStripMenuItem.Text = Z10050B
        frmMain.PrintPreviewToolStripMenuItem.Text = Z10060B
        frmMain.PrintSettingsToolStripMenuItem.Text = Z10070B
        frmMain.TemplatesToolStripMenuItem.Text = Z10080B
        frmMain.ClearBoardToolStripMenuItem.Text = Z10090B
        frmMain.ResetShapeToolStripMenuItem.Text = Z10100B
        frmMain.ExportSelectedToolStripMenuItem.Text = Z10110B
        frmMain.ExportAllToolStripMenuItem.Text = Z10120B
        frmMain.ImportFileToolStripMenuItem.Text = Z10130B
        frmMain.MoreOptionsToolStripMenuItem.Text = Z10140B
        frmMain.CalvavexStudioHelpToolStripMenuItem.Text = Z10150B
        frmMain.OpenStudioViewerToolStripMenuItem.Text = Z10160B

        '---------------- Pages --------------
        frmMain.PagesToolStripMenuItem.Text = Z10100C
        ' The parent Pages item holds Z10100C, and the entry that shows n pages takes Z10100C plus
        ' n×10: one page is Z10110C and six pages is Z10160C.
        frmMain.Show1PageToolStripMenuItem.Text = Z10110C
        frmMain.Show2PagesToolStripMenuItem.Text = Z10120C
        frmMain.Show3PagesToolStripMenuItem.Text = Z10130C
        frmMain.Show4PagesToolStripMenuItem.Text = Z10140C
        frmMain.Show5PagesToolStripMenuItem.Text = Z10150C
        frmMain.Show6PagesToolStripMenuItem.Text = Z10160C

        frmMain.PageCopyContentToolStripMenuItem.Text = Z10200C
        frmMain.PagePasteContentToolStripMenuItem.Text = Z10210C

        ' Printer options use the E suffix, with the parent at Z10000E and the include/print-only
        ' entries at Z10010E to Z10040E.
        frmMain.PrinterToolStripMenuItem.Text = Z10000E
        frmMain.IncludeCanvasEdgeToolStripMenuItem.Text = Z10010E
        frmMain.IncludeEdgeFrameToolStripMenuItem.Text = Z10020E
        frmMain.IncludeImageGridToolStripMenuItem.Text = Z10030E
        frmMain.PrintOnlyInsideFrameToolStripMenuItem.Text = Z10040E

        ' These two entries share OP1120A with both style controls, so one string sets four
        ' captions.
        frmMain.SaveAsTransparentToolStripMenuItem.Text = OP1120A
        frmMain.TransparentBackgroundToolStripMenuItem.Text = OP1120A

        frmMain.BackgroundToolStripMenuItem.Text = Z10000F
        frmMain.OpenBackgroundImageToolStripMenuItem.Text = Z10010F
        frmMain.ClearBackgroundImageToolStripMenuItem.Text = Z10020F
        frmMain.BackgroundSettingsToolStripMenuItem.Text = Z10030F
        frmMain.CopyToClipboardToolStripMenuItem.Text = Z10040F
        frmMain.PasteFromClipboardToolStripMenuItem.Text = Z10050F

        ' Texture entries use the G suffix; the edit-image item suffixed 1 takes Z10060G, while
        ' the one without a suffix takes Z10182A.
        frmMain.TextureToolStripMenuItem.Text = Z10000G
        frmMain.OpenTextureToolStripMenuItem.Text = Z10010G
        frmMain.InsertTextureImageToolStripMenuItem.Text = Z10020G
        frmMain.CopyTextureToolStripMenuItem.Text = Z10030G
        frmMain.PasteTextureToolStripMenuItem.Text = Z10040G
        frmMain.ClearTextureToolStripMenuItem.Text = Z10050G
        frmMain.EditImageToolStripMenuItem1.Text = Z10060G
        frmMain.SaveImageAsToolStripMenuItem.Text = Z10070G

        ' Shape-setting entries use the H suffix, from Z10000H to Z10070H with no Z10030H entry.
        frmMain.SetToSolidShapeToolStripMenuItem.Text = Z10000H
        frmMain.SetToRubberbandToolStripMenuItem.Text = Z10010H
        frmMain.SelectionOfLockedToolStripMenuItem.Text = Z10020H
        frmMain.AddSurroundEffectToolStripMenuItem.Text = Z10040H
        frmMain.LockShapeToolStripMenuItem.Text = Z10050H
        frmMain.ShowLocationArrowToolStripMenuItem.Text = Z10060H
        frmMain.RenameShapeToolStripMenuItem.Text = Z10070H

        frmMain.PaletteOpenToolStripMenuItem.Text = P10000A
        frmMain.PaletteSaveToolStripMenuItem.Text = P10010A
        frmMain.PalettePasteToolStripMenuItem.Text = P10020A
        frmMain.PaletteCopyToolStripMenuItem.Text = P10030A
        frmMain.PaletteSelectToolStripMenuItem.Text = P10040A
        ' The item without a suffix takes P10050A from the palette series, while its suffixed copy
        ' takes Z10138A, so the two can carry different wording.
        frmMain.ColorFromPointToolStripMenuItem.Text = P10050A

        ' Invalidate only queues a repaint. Placing these calls after every assignment means the
        ' six LBPG controls and UView1.PIIN repaint once, with all new strings already set.
        frmMain.LBPGA.Invalidate()
        frmMain.LBPGB.Invalidate()
        frmMain.LBPGC.Invalidate()
        frmMain.LBPGD.Invalidate()
        frmMain.LBPGE.Invalidate()
        frmMain.LBPGF.Invalidate()
        frmMain.UView1.PIIN.Invalidate()
    End Sub

End Module
