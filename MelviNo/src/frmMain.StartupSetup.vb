' Prepares the main form: it opens a file named on the command line, applies colors and fonts,
' lays out the floating panels, sets scroll ranges and assigns context menus. Every routine runs
' under On Error Resume Next, so a statement that fails is skipped and the rest of the routine
' still runs. BoardColorSetup calls ControlSetup once per group panel and ends by calling
' TemaSetup, so the text colors set there land after the fonts. PanelSetup positions each panel
' from the bounds of panels placed before it, and it ends by hiding panels that CommandSetup may
' show again. CommandSetup is the only routine here that loads documents.
#Region "Imports"

Imports System
Imports System.IO
Imports System.Threading.Thread
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Windows
Imports System.Windows.Forms
Imports System.Windows.Forms.Cursor
Imports System.Environment
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Media
Imports WIA

Imports Microsoft
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports MetroFramework
Imports MetroFramework.Forms
Imports VB = Microsoft.VisualBasic


#End Region
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    'COMMAND
    Sub CommandSetup()

        'ON ERROR...
        On Error Resume Next

        'INPUT
        RegistrySetup(Application.ProductName, ".xd4", Application.StartupPath & "\Icons\None.ico")
        ' The remaining formats are passed to RegistrySetup the same way: the product name, the
        ' extension, and an icon path under the Icons folder beside the executable.
        RegistrySetup(Application.ProductName, ".efcs", Application.StartupPath & "\Icons\cfx.ico")
        RegistrySetup(Application.ProductName, ".texef", Application.StartupPath & "\Icons\tfx.ico")
        RegistrySetup(Application.ProductName, ".efdrw", Application.StartupPath & "\Icons\drw.ico")
        ' An image file takes priority, so it goes to LoadAsImage whatever its extension is; only
        ' other names reach the extension test below.
        Select Case (FoundImageFile(CommandFileName))
            Case Is = True
                LoadAsImage(CommandFileName)
            Case Else
                ' Matching uses the last four upper-cased characters, so ".XD4" fits exactly and
                ' "x.efdrw" gives "FDRW". Names ending in ".efcs" or ".texef" give "EFCS" and
                ' "TEXF", which match no case and take the Else branch.
                Select Case Strings.Right(UCase(CommandFileName), 4)
                    Case Is = UCase(".XD4")
                        ' PNTM is hidden, and DoEvents lets pending window messages run before the
                        ' library load starts.
                        PNTM.Visible = False
                        Application.DoEvents()
                        'PRINT
                        Select Case CommandFileName.Contains("(Print)")
                            ' A name carrying the "(Print)" marker opens the library, calls
                            ' CommandOf with 5, and then ends the process, so the form never stays
                            ' open in this mode.
                            Case Is = True
                                Dim PrintSplit() As String
                                ' Split keeps the text after the first marker, so
                                ' "(Print)C:\a.xd4" yields "C:\a.xd4" in element 1.
                                PrintSplit = Split(CommandFileName, "(Print)")
                                CommandFileName = PrintSplit(1)
                                OpenLibrary(CommandFileName, True, False)
                                ' The End statement after this call stops the application at once,
                                ' so nothing later in this routine or in the caller runs.
                                CommandOf(5, "None")
                                End
                            Case Else
                                ' Without the marker the same library load runs, and the form
                                ' stays open for editing.
                                OpenLibrary(CommandFileName, True, False)
                        End Select
                        Application.DoEvents()
                    ' This branch opens the drawing only when the file exists; a missing file
                    ' leaves PNTM as it was and loads nothing.
                    Case Is = UCase("FDRW")
                        Application.DoEvents()
                        Select Case File.Exists(CommandFileName)
                            Case Is = True
                                PNTM.Visible = False
                                OpenDrawFile(CommandFileName)
                        End Select
                        Application.DoEvents()
                    ' Any other name, including an empty one, falls back to the last input file.
                    ' That file is loaded as an image or as a library by the same FoundImageFile
                    ' test used above.
                    Case Else
                        Application.DoEvents()
                        Select Case File.Exists(LastInputfile)
                            Case Is = True
                                PNTM.Visible = False
                                CommandFileName = LastInputfile
                                Select Case (FoundImageFile(CommandFileName))
                                    Case Is = True
                                        LoadAsImage(CommandFileName)
                                    Case Is = False
                                        OpenLibrary(CommandFileName, True, False)
                                End Select
                            Case Else
                                ' With no last file on disk, nothing is loaded; the TmWizard timer
                                ' is started so that it fires after 1.5 seconds.
                                TmWizard.Interval = 1500
                                TmWizard.Enabled = True
                        End Select
                        Application.DoEvents()
                End Select
        End Select

    End Sub


    'BOARD COLOR
    Sub BoardColorSetup()

        'ON ERROR...
        On Error Resume Next

        'ALLOW DROP
        pDRAW.AllowDrop = True
        ' Drag-and-drop is enabled on the canvas, the palette, the zoom panel and each PCO panel
        ' so that they can receive drops.
        pPalette.AllowDrop = True
        PZOOM.AllowDrop = True
        PCOX.AllowDrop = True
        PCOA.AllowDrop = True
        PCOB.AllowDrop = True
        PCOC.AllowDrop = True
        PCOD.AllowDrop = True
        PCOE.AllowDrop = True
        PCOF.AllowDrop = True
        PCOG.AllowDrop = True
        PCOH.AllowDrop = True
        PCOI.AllowDrop = True
        PCOJ.AllowDrop = True
        PCOK.AllowDrop = True
        PCOL.AllowDrop = True
        PCOM.AllowDrop = True
        PCON.AllowDrop = True

        'COLOR UPDATE
        UOSC.ColorUpdate(BoardColor.Color)
        UOSD.ColorUpdate(BoardColor.Color)
        UAOR.ColorUpdate(BoardColor.Color)
        UATR.ColorUpdate(BoardColor.Color)
        UCOR.ColorUpdate(BoardColor.Color)
        UCOG.ColorUpdate(BoardColor.Color)
        UCOB.ColorUpdate(BoardColor.Color)
        UCOA.ColorUpdate(BoardColor.Color)
        UGRD.ColorUpdate(BoardColor.Color)
        UXGS.ColorUpdate(BoardColor.Color)
        USEA.ColorUpdate(BoardColor.Color)
        USEB.ColorUpdate(BoardColor.Color)
        UABV.ColorUpdate(BoardColor.Color)

        'BACK COLOR GROUP
        ControlSetup((PM1A), BoardColor.Color, 1)
        ControlSetup((PM2A), BoardColor.Color, 1)
        ControlSetup((PM3A), BoardColor.Color, 1)
        ControlSetup((PM4A), BoardColor.Color, 1)
        ControlSetup((PM5A), BoardColor.Color, 1)
        ControlSetup((PM6A), BoardColor.Color, 1)
        ControlSetup((PM7A), BoardColor.Color, 1)
        ControlSetup((PM8A), BoardColor.Color, 1)
        ControlSetup((PNBD), BoardColor.Color, 0)
        ControlSetup(PLDA, BoardColor.Color, 0)
        ControlSetup(pHOLD, BoardColor.Color, 0)
        ControlSetup(pPANB, BoardColor.Color, 0)

        'BACK COLOR FILL
        Dim BorderPen As New Pen(FromArgb(Math.Max(0, CInt(OU10.BackColor.R) - GradientFade), Math.Max(0, CInt(OU10.BackColor.G) - GradientFade), Math.Max(0, CInt(OU10.BackColor.B) - GradientFade)))
        PBUI.BackColor = BorderPen.Color
        ' PBCP takes OU10's color unchanged, so it sits next to the darker PBUI.
        PBCP.BackColor = OU10.BackColor
        PEGR.BackColor = BoardColor.Color

        'GROUP FONT
        Dim GroupFont As New System.Drawing.Font("Arial", 7.25, FontStyle.Regular, GraphicsUnit.Point)
        LM1A.Font = GroupFont
        LM1B.Font = GroupFont
        LM1C.Font = GroupFont
        LM1D.Font = GroupFont
        LM2B.Font = GroupFont
        LM2C.Font = GroupFont
        LM2A.Font = GroupFont
        LM2D.Font = GroupFont
        LM2E.Font = GroupFont
        LM3B.Font = GroupFont
        LM3D.Font = GroupFont
        LM3F.Font = GroupFont
        LM3G.Font = GroupFont
        LM3A.Font = GroupFont
        LM3C.Font = GroupFont
        LM4A.Font = GroupFont
        LM4B.Font = GroupFont
        LM4C.Font = GroupFont
        LM4D.Font = GroupFont
        LM4E.Font = GroupFont
        LM4F.Font = GroupFont
        LM5A.Font = GroupFont
        LM5B.Font = GroupFont
        LM5C.Font = GroupFont
        LM5D.Font = GroupFont
        LM5E.Font = GroupFont
        LM6A.Font = GroupFont
        LM6C.Font = GroupFont
        LM6D.Font = GroupFont
        LM6E.Font = GroupFont
        LM6F.Font = GroupFont
        LM1E.Font = GroupFont

        'NAME COLOR
        LE01.Font = New System.Drawing.Font("Segoe UI Semibold", 10.25, FontStyle.Bold, GraphicsUnit.Point)
        ' Only the pen's color is used; the fixed RGB triple gives Label18 its fore color.
        Dim NamePen As New Pen(FromArgb(213, 8, 90))
        Label18.ForeColor = NamePen.Color

        'ALIGN CODE
        CHLC.AlignCode = 1
        ' Each of these controls gets AlignCode 1. The meaning of the value lives inside those
        ' controls.
        CVIS.AlignCode = 1
        CHVP.AlignCode = 1
        CHMA.AlignCode = 1
        CHMB.AlignCode = 1
        CHMC.AlignCode = 1
        CHFM.AlignCode = 1
        CHIT.AlignCode = 1
        CHDE.AlignCode = 1
        CHSG.AlignCode = 1
        CHSF.AlignCode = 1

        'THEME
        TemaSetup()
    End Sub

    'THEME
    Sub TemaSetup()

        'ON ERROR...
        On Error Resume Next

        'BACK COLOR ALL
        PRISC.BackColor = StyleColor.Color
        ' PRISC and the template view's picture box take the style color, which is separate from
        ' the board color.
        UTemplates1.PictureBox9.BackColor = StyleColor.Color

        'FORE COLOR ALL
        Dim BackPen As New Pen(FromArgb(55, 55, 55))
        LM1A.ForeColor = BackPen.Color
        LM1B.ForeColor = BackPen.Color
        LM1C.ForeColor = BackPen.Color
        LM1D.ForeColor = BackPen.Color
        LM2B.ForeColor = BackPen.Color
        LM2C.ForeColor = BackPen.Color
        LM2A.ForeColor = BackPen.Color
        LM2D.ForeColor = BackPen.Color
        LM2E.ForeColor = BackPen.Color
        LM3B.ForeColor = BackPen.Color
        LM3D.ForeColor = BackPen.Color
        LM3F.ForeColor = BackPen.Color
        LM3G.ForeColor = BackPen.Color
        LM3A.ForeColor = BackPen.Color
        LM3C.ForeColor = BackPen.Color
        LM4A.ForeColor = BackPen.Color
        LM4B.ForeColor = BackPen.Color
        LM4C.ForeColor = BackPen.Color
        LM4D.ForeColor = BackPen.Color
        LM4E.ForeColor = BackPen.Color
        LM4F.ForeColor = BackPen.Color
        LM5A.ForeColor = BackPen.Color
        LM5B.ForeColor = BackPen.Color
        LM5C.ForeColor = BackPen.Color
        LM5D.ForeColor = BackPen.Color
        LM5E.ForeColor = BackPen.Color
        LM6A.ForeColor = BackPen.Color
        LM6C.ForeColor = BackPen.Color
        LM6D.ForeColor = BackPen.Color
        LM6E.ForeColor = BackPen.Color
        LM6F.ForeColor = BackPen.Color
        LM1E.ForeColor = BackPen.Color

        'STYLISH COLOR SELECTION
        Dim StylishCS As New Pen(FromArgb(OU10.BackColor.R, OU10.BackColor.G, OU10.BackColor.B))
        PALB1.ColorSetupOf(StylishCS)
        PALB2.ColorSetupOf(StylishCS)
        PALB3.ColorSetupOf(StylishCS)
        PALB4.ColorSetupOf(StylishCS)
        PALB5.ColorSetupOf(StylishCS)
        PALB6.ColorSetupOf(StylishCS)
        PALB7.ColorSetupOf(StylishCS)
        PALB8.ColorSetupOf(StylishCS)
        PALB9.ColorSetupOf(StylishCS)
        PALB10.ColorSetupOf(StylishCS)
        PALB11.ColorSetupOf(StylishCS)
        PALB12.ColorSetupOf(StylishCS)
        PALB13.ColorSetupOf(StylishCS)
        PALC1.ColorSetupOf(StylishCS)
        PALC2.ColorSetupOf(StylishCS)
        PALC3.ColorSetupOf(StylishCS)
        PALC4.ColorSetupOf(StylishCS)
        PALC5.ColorSetupOf(StylishCS)
        PALD1.ColorSetupOf(StylishCS)
        PALD2.ColorSetupOf(StylishCS)
        PALD3.ColorSetupOf(StylishCS)
        PALD4.ColorSetupOf(StylishCS)
        PALE1.ColorSetupOf(StylishCS)
        PALF1.ColorSetupOf(StylishCS)
        PALF3.ColorSetupOf(StylishCS)
        PALF4.ColorSetupOf(StylishCS)
        PALF5.ColorSetupOf(StylishCS)
        PALF6.ColorSetupOf(StylishCS)
        PALF7.ColorSetupOf(StylishCS)
        PALF8.ColorSetupOf(StylishCS)
        PALF9.ColorSetupOf(StylishCS)
        PALF10.ColorSetupOf(StylishCS)
        PALF11.ColorSetupOf(StylishCS)
        PALF12.ColorSetupOf(StylishCS)
        PALG2.ColorSetupOf(StylishCS)
        PALG3.ColorSetupOf(StylishCS)

    End Sub

    'PANEL
    Public Sub PanelSetup()

        'ON ERROR...
        On Error Resume Next

        'STYLE COLOR CONTROL AS ONE COLOR BOX 
        PNSS.Width = 235
        ' A stored height of 0 means no saved size, and the 170 default is used; any other value
        ' is applied as it is.
        Select Case (ColorDialogHeight)
            Case Is = 0
                PNSS.Height = 170
            Case Else
                PNSS.Height = ColorDialogHeight
        End Select
        ' The panel is moved only when the saved X or Y is 0. It then sits 10 pixels from PLDA's
        ' right edge; with PLDA 800 wide, Left = 800 − 235 − 10 = 555. Otherwise its current
        ' position is left alone.
        Select Case (ColorDialogBouns.X)
            Case Is = 0
                PNSS.Left = PLDA.Width - PNSS.Width - 10
            Case Else
        End Select
        Select Case (ColorDialogBouns.Y)
            Case Is = 0
                PNSS.Top = 10
            Case Else
        End Select
        PNSS.BringToFront()
        ' UStyle1 fills the panel below the PPSS strip with a 1-pixel margin. For a 170-high panel
        ' and a 25-high strip, it gets 170 − 25 − 2 = 143.
        UStyle1.Left = 1
        UStyle1.Top = PPSS.Top + PPSS.Height + 1
        UStyle1.Width = PNSS.Width - 2
        UStyle1.Height = PNSS.Height - PPSS.Height - 2

        'STYLE COLOR CONTROL AS TWIN COLOR BOX
        PNSN.Width = 235
        ' The twin-color panel uses the same size and position rules as PNSS and is then hidden.
        Select Case (ColorDialogHeight)
            Case Is = 0
                PNSN.Height = 170
            Case Else
                PNSN.Height = ColorDialogHeight
        End Select
        Select Case (ColorDialogBouns.X)
            Case Is = 0
                PNSN.Left = PLDA.Width - PNSN.Width - 10
            Case Else
        End Select
        Select Case (ColorDialogBouns.Y)
            Case Is = 0
                PNSN.Top = 10
            Case Else
        End Select
        PNSN.BringToFront()
        ' UStyle2 is switched to twin-color mode before it is sized.
        UStyle2.AsTwinColorbox = True
        UStyle2.Left = 1
        UStyle2.Top = PPSN.Top + PPSN.Height + 1
        UStyle2.Width = PNSN.Width - 2
        UStyle2.Height = PNSN.Height - PPSN.Height - 2
        PNSN.Visible = False

        'STYLE SHAPE CONTROL
        PNSD.Width = 235
        Select Case (ShapeDialogHeight)
            Case Is = 0
                PNSD.Height = 221
            Case Else
                PNSD.Height = ShapeDialogHeight
        End Select
        ' The shape panel lines up under the color panel. With the defaults its Top is 10 + 170 +
        ' 10 = 190, so PNSS must be placed before this block.
        Select Case (ShapeDialogBouns.X)
            Case Is = 0
                PNSD.Left = PNSS.Left
            Case Else
        End Select
        Select Case (ShapeDialogBouns.Y)
            Case Is = 0
                PNSD.Top = PNSS.Top + PNSS.Height + 10
            Case Else
        End Select
        PNSD.BringToFront()
        UShape1.Left = 1
        UShape1.Top = PPSD.Top + PPSD.Height + 1
        UShape1.Width = PNSD.Width - 2
        UShape1.Height = PNSD.Height - PPSD.Height - 2

        'STYLE IMAGE CONTROL
        Select Case (ImageDialogBouns.X)
            Case Is = 0
                PNIM.Left = 20
            Case Else
        End Select
        Select Case (ImageDialogBouns.Y)
            Case Is = 0
                PNIM.Top = 20
            Case Else
        End Select
        PNIM.BringToFront()

        'COLOR MIXER CONTROL
        Select Case (ColourDialogBouns.X)
            Case Is = 0
                PNCL.Left = 20
            Case Else
        End Select
        Select Case (ColourDialogBouns.Y)
            Case Is = 0
                PNCL.Top = PNIM.Top + PNIM.Height + 20
            Case Else
        End Select
        PNCL.BringToFront()

        'ZOOM SETUP
        ZoomSetup()

        'TEMPLATE CONTROL
        PNTM.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom
        ' PNTM copies PNBD's bounds and anchors on all four sides, so it resizes with the form
        ' over the same area.
        PNTM.Left = PNBD.Left
        PNTM.Top = PNBD.Top
        PNTM.Width = PNBD.Width
        PNTM.Height = PNBD.Height
        PNTM.BringToFront()
        PETM.Dock = DockStyle.Fill
        ' UTemplates1 starts 30 pixels down and is 4 narrower and 47 shorter than PNTM. With its
        ' four-side anchor, those margins hold as PNTM resizes.
        UTemplates1.Left = 0
        UTemplates1.Top = 30
        UTemplates1.Width = PNTM.Width - 4
        UTemplates1.Height = PNTM.Height - 47
        UTemplates1.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom
        PNTM.Visible = False

        'GROUP BACKER CONTROL AS PANEL #1A - #8A
        PM1A.BringToFront()
        PM1A.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        PM1A.Top = OU10.Top + OU10.Height + 5
        PM1A.Left = 8
        PM1A.Width = Me.Width - 17
        PM1A.Height = 84
        PM2A.BringToFront()
        PM2A.Anchor = PM1A.Anchor
        PM2A.Top = PM1A.Top
        PM2A.Left = PM1A.Left
        PM2A.Width = PM1A.Width
        PM2A.Height = 84
        PM3A.BringToFront()
        PM3A.Anchor = PM1A.Anchor
        PM3A.Top = PM1A.Top
        PM3A.Left = PM1A.Left
        PM3A.Width = PM1A.Width
        PM3A.Height = 84
        PM4A.BringToFront()
        PM4A.Anchor = PM1A.Anchor
        PM4A.Top = PM1A.Top
        PM4A.Left = PM1A.Left
        PM4A.Width = PM1A.Width
        PM4A.Height = 84
        PM5A.BringToFront()
        PM5A.Anchor = PM1A.Anchor
        PM5A.Top = PM1A.Top
        PM5A.Left = PM1A.Left
        PM5A.Width = PM1A.Width
        PM5A.Height = 84
        PM6A.BringToFront()
        PM6A.Anchor = PM1A.Anchor
        PM6A.Top = PM1A.Top
        PM6A.Left = PM1A.Left
        PM6A.Width = PM1A.Width
        PM6A.Height = 84
        PM7A.BringToFront()
        PM7A.Anchor = PM1A.Anchor
        PM7A.Top = PM1A.Top
        PM7A.Left = PM1A.Left
        PM7A.Width = PM1A.Width
        PM7A.Height = 84
        PM8A.BringToFront()
        PM8A.Anchor = PM1A.Anchor
        PM8A.Top = PM1A.Top
        PM8A.Left = PM1A.Left
        PM8A.Width = PM1A.Width
        PM8A.Height = 84

        'GROUP FRONTER PANEL #1B - #8B
        PM1B.SendToBack()
        PM2B.SendToBack()
        PM3B.SendToBack()
        PM4B.SendToBack()
        PM5B.SendToBack()
        PM6B.SendToBack()
        PM7B.SendToBack()
        PM8B.SendToBack()
        PM1B.Dock = DockStyle.Fill
        PM2B.Dock = DockStyle.Fill
        PM3B.Dock = DockStyle.Fill
        PM4B.Dock = DockStyle.Fill
        PM5B.Dock = DockStyle.Fill
        PM6B.Dock = DockStyle.Fill
        PM7B.Dock = DockStyle.Fill
        PM8B.Dock = DockStyle.Fill

        'GROUP BACKER VISIBLE
        PM1A.Visible = False
        PM2A.Visible = False
        PM3A.Visible = False
        PM4A.Visible = False
        PM5A.Visible = False
        PM6A.Visible = False
        PM7A.Visible = False
        PM8A.Visible = False

        'VISUAL PAGES
        PVA1.Visible = False
        PVA2.Visible = False
        PVA3.Visible = False
        PVA4.Visible = False
        PVA5.Visible = False
        PVA6.Visible = False
        PVA7.Visible = False
        PVA8.Visible = False
        PVA1.SendToBack()
        PVA2.SendToBack()
        PVA3.SendToBack()
        PVA4.SendToBack()
        PVA5.SendToBack()
        PVA6.SendToBack()
        PVA7.SendToBack()
        PVA8.SendToBack()

    End Sub

    'SCROLL SETUP
    Sub ScrollSetup()

        'ON ERROR...
        On Error Resume Next

        'SCROLL SETTING OVAL OUTLINE
        UOSC.ScrollLinkOf = LOSC
        ' Each scroll control is linked to its display control, given a range with ScrollMaximum,
        ' and then given a start value with ScrollSet.
        UOSC.ScrollMaximum(3000, 1, 0)
        UOSC.ScrollSet = 0
        UOSD.ScrollLinkOf = LOSD
        UOSD.ScrollMaximum(3000, 1, 0)
        UOSD.ScrollSet = 0

        'SCROLL SETTING ANGLE OUTLINE
        UAOR.ScrollLinkOf = LAOR
        ' The angle controls have a maximum of 360, with 180 as both the third argument and the
        ' start value.
        UAOR.ScrollMaximum(360, 0, 180)
        UAOR.ScrollSet = 180
        UATR.ScrollLinkOf = LATR
        UATR.ScrollMaximum(360, 0, 180)
        UATR.ScrollSet = 180

        'SCROLL SETTING COLORING
        UCOR.ScrollLinkOf = LCOR
        ' The R, G and B channels start at 150, and alpha starts at 255.
        UCOR.ScrollMaximum(255, 0, 0)
        UCOR.ScrollSet = 150
        UCOG.ScrollLinkOf = LCOG
        UCOG.ScrollMaximum(255, 0, 0)
        UCOG.ScrollSet = 150
        UCOB.ScrollLinkOf = LCOB
        UCOB.ScrollMaximum(255, 0, 0)
        UCOB.ScrollSet = 150
        UCOA.ScrollLinkOf = LCOA
        UCOA.ScrollMaximum(255, 0, 0)
        UCOA.ScrollSet = 255

        'SCROLL SETTING GRID OUTLINE
        USCW.ScrollLinkOf = TXSW
        ' The grid, transparency and related controls share a maximum of 100. The two width
        ' controls start at 10 and the rest at 0.
        USCW.ScrollMaximum(100, 0, 0)
        USCW.ScrollSet = 10
        UGRD.ScrollLinkOf = TGRD
        UGRD.ScrollMaximum(100, 0, 0)
        UGRD.ScrollSet = 10
        UXTR.ScrollLinkOf = TXTR
        UXTR.ScrollMaximum(100, 0, 0)
        UXTR.ScrollSet = 0
        UXGB.ScrollLinkOf = TXGB
        UXGB.ScrollMaximum(100, 0, 0)
        UXGB.ScrollSet = 0
        UXGS.ScrollLinkOf = TXGS
        UXGS.ScrollMaximum(100, 0, 0)
        UXGS.ScrollSet = 0

        'SCROLL SETTING CROSS FAIDING SHADOW
        UCRF.ScrollLinkOf = LCRF
        UCRF.ScrollMaximum(255, 0, 0)
        UCRF.ScrollSet = 0

        'SCROLL SETTING SEGMENT
        USEA.ScrollLinkOf = LSEA
        ' The segment controls have a maximum of 200 and start at 100, which is the value also
        ' passed as the third argument.
        USEA.ScrollMaximum(200, 0, 100)
        USEA.ScrollSet = 100
        USEB.ScrollLinkOf = LSEB
        USEB.ScrollMaximum(200, 0, 100)
        USEB.ScrollSet = 100
        UABV.ScrollLinkOf = LABV
        UABV.ScrollMaximum(100, 0, 0)
        UABV.ScrollSet = 0

        'SCROLL SETTING CLIP GALLERY
        UCGL.ScrollLinkOf = LCGL
        UCGL.ScrollMaximum(255, 0, 0)
        UCGL.ScrollSet = 0

        'SCROLL SETTING BUTTON FILTER
        USFL.ScrollLinkOf = LSFL
        USFL.ScrollMaximum(100, 0, 0)
        USFL.ScrollSet = 0

    End Sub

    'IN GALLERY COMMAND
    Sub ControlSetup(ByVal OB As Object, ByVal ColorOf As System.Drawing.Color, ByVal CodeOf As Integer)

        'ON ERROR...
        On Error Resume Next

        'CODE ON
        Select Case (CodeOf)
            Case Is = 1
                OB.BackColor = ColorOf
        End Select

        ' FONT
        Dim fn As New System.Drawing.Font("Segoe UI Semibold", 7.75, FontStyle.Bold, GraphicsUnit.Point)

        'BORDER PEN
        Dim BackPen As New Pen(FromArgb(51, 51, 51))

        'LOOP MAIN
        For Each c As Control In OB.Controls

            'CODE ON MAIN
            Select Case (CodeOf)
                Case Is = 1
                    c.BackColor = ColorOf
            End Select

            'MAIN CONTROL
            c.ForeColor = BackPen.Color
            c.Font = fn
            c.ContextMenuStrip = CMPD

            'LOOP SUB
            For Each s As Control In c.Controls

                'CODE ON SUB
                Select Case (CodeOf)
                    Case Is = 1
                        s.BackColor = ColorOf
                End Select

                'SUB CONTROL
                s.ForeColor = BackPen.Color
                s.Font = fn
                s.ContextMenuStrip = CMPD
            Next
        Next

        'STYLES TWIN COLOR SQUARE
        PTLA.ContextMenuStrip = Nothing
        PTLC.ContextMenuStrip = Nothing
        PTLD.ContextMenuStrip = Nothing
        PTLE.ContextMenuStrip = Nothing
        PTLF.ContextMenuStrip = Nothing
        PTLG.ContextMenuStrip = Nothing
        PTLH.ContextMenuStrip = Nothing

        'STYLES ALIGNSHIP
        LOSA.ContextMenuStrip = Nothing
        LOSB.ContextMenuStrip = Nothing
        LOTA.ContextMenuStrip = Nothing
        LOTB.ContextMenuStrip = Nothing
        LOSC.ContextMenuStrip = Nothing
        LOSD.ContextMenuStrip = Nothing
        LOTC.ContextMenuStrip = Nothing
        LOTD.ContextMenuStrip = Nothing
        LAOR.ContextMenuStrip = Nothing
        LABV.ContextMenuStrip = Nothing
        TXXC.ContextMenuStrip = Nothing
        TXYC.ContextMenuStrip = Nothing
        LATR.ContextMenuStrip = Nothing

        'STYLES COLORING
        LCOR.ContextMenuStrip = Nothing
        LCOG.ContextMenuStrip = Nothing
        LCOB.ContextMenuStrip = Nothing
        LCOA.ContextMenuStrip = Nothing
        TGRD.ContextMenuStrip = Nothing
        TXGB.ContextMenuStrip = Nothing
        TXSW.ContextMenuStrip = Nothing
        TXTR.ContextMenuStrip = Nothing
        TXGS.ContextMenuStrip = Nothing

        'STYLES CROSS FAIDING SHADOW
        LCRF.ContextMenuStrip = Nothing
        LCRX.ContextMenuStrip = Nothing
        LCRY.ContextMenuStrip = Nothing

        'STYLES SEGMENT
        LSEA.ContextMenuStrip = Nothing
        LSEB.ContextMenuStrip = Nothing
        LSFL.ContextMenuStrip = Nothing

        'CLIP GALLERY
        LCGL.ContextMenuStrip = Nothing

        'WORK AREA CONTEXT
        Me.ContextMenuStrip = CMTM
        pDRAW.ContextMenuStrip = CMPD
        UView1.ContextMenuStrip = CMPD
        UView1.PIIN.ContextMenuStrip = UView1.CMTM
        UView1.PTEM.ContextMenuStrip = CMPD
        PRUA.ContextMenuStrip = CMRU
        PRUB.ContextMenuStrip = CMRU
        PBUI.ContextMenuStrip = CMRF
        pPalette.ContextMenuStrip = CMPL
        PPZO.ContextMenuStrip = CMZO
        PZOOM.ContextMenuStrip = CMPD

        'CANVAS FOCUS
        pDRAW.Focus()

    End Sub
End Class
