' Lays out and paints a user control, sets up its owner-drawn help tooltip, and handles mouse
' input on PTEM. Load sets the drawing styles, tints the menu icons and hides admin-only menu
' items, while Resize and VisibleChanged place PAEN and the right-hand buttons relative to MSNU
' and the control size. A left click hit-tests the rectangles stored in LocationBase and sets the
' shared VariantIndex and BodyIndex. Resize copies VariantIndex back into BodyIndex before
' UpdatePanel rebuilds the panel, which keeps the selection. Wheel notches go to ScrollDelta,
' followed by UpdateOf.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.Devices
Imports System.Runtime.InteropServices
Imports System.Math
Partial Public Class uStyle
    Inherits System.Windows.Forms.UserControl

#Region "  Resize  "

    Private Sub uStyle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With On Error Resume Next, a failing statement such as a missing resource is skipped and
        ' the rest of the setup still runs.
        On Error Resume Next

        ' Double buffering and Paint by user for smooth drawing
        SetStyle(ControlStyles.AllPaintingInWmPaint Or _
        ControlStyles.UserPaint Or _
        ControlStyles.DoubleBuffer, True)
        UpdateStyles()


        ' Set Images
        PSLA.Image = ImageAdjustColor(My.Resources.XI02A.ToBitmap, frmMain.MenuIconColorOf, True)
        PSLC.Image = ImageAdjustColor(My.Resources.XI01A.ToBitmap, frmMain.MenuIconColorOf, True)
        UseSheetsForTextToolStripMenuItem.Image = ImageAdjustColor(My.Resources.XB003E.ToBitmap, frmMain.MenuIconColorOf, True)
        ColorAllLinksToolStripMenuItem.Image = ImageAdjustColor(My.Resources.XI06R.ToBitmap, frmMain.MenuIconColorOf, True)
        CloneSettingsToolStripMenuItem.Image = ImageAdjustColor(My.Resources.XB001E.ToBitmap, frmMain.MenuIconColorOf, True)
        ShowTwinColorboxToolStripMenuItem.Image = ImageAdjustColor(My.Resources.XB001F.ToBitmap, frmMain.MenuIconColorOf, True)
        RemoveStyleToolStripMenuItem.Image = ImageAdjustColor(My.Resources.XB001H.ToBitmap, frmMain.MenuIconColorOf, True)



        ToolTipHelp(ShowHelpInterface) ' show help interface 


        ' The Then branch is empty, so these four items stay visible only when Admin.txt exists in
        ' the start-up folder.
        If System.IO.File.Exists(Application.StartupPath & "\Admin.txt") = True Then
        Else
            ToolStripMenuItem7.Visible = False
            OpenStyleFileToolStripMenuItem.Visible = False
            FadeDownToolStripMenuItem.Visible = False
            OpenCloneDataToolStripMenuItem.Visible = False
        End If

        SetAllMenuMenuStrip(MSNU, True)

    End Sub
    Private Sub uStyle_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        On Error Resume Next

        ' In twin mode this item is hidden, and nothing here shows it again.
        If AsTwinColorbox = True Then
            ShowTwinColorboxToolStripMenuItem.Visible = False
        End If


        ' Frame Style
        PAEN.Left = 3
        ' PAEN starts 4 px below the menu. Its height is Me.Height - MSNU.Height - 8, so a 300 px
        ' control with a 24 px menu gives 268. Its width leaves 30 px for the button column at
        ' Me.Width - 24.
        PAEN.Top = MSNU.Top + MSNU.Height + 4
        PAEN.Width = Me.Width - 30
        PAEN.Height = Me.Height - MSNU.Height - 8

        PSLA.Left = Me.Width - 24
        PSLC.Left = Me.Width - 24
        PSLA.Top = MSNU.Top + MSNU.Height + 12
        PSLC.Top = Me.Height - 28


        PSCL.Left = Me.Width - 24
        ' With a 300 px control and a 16 px PSCL, PSCL.Top is 260 and PSLF.Top is 260 + 16 + 5 =
        ' 281.
        PSCL.Top = Me.Height - 40
        PSLF.Left = Me.Width - 24
        PSLF.Top = PSCL.Top + PSCL.Height + 5



        ' BodyIndex is restored from VariantIndex so the selected tile survives UpdatePanel's
        ' rebuild.
        BodyIndex = VariantIndex
        UpdatePanel(VariantBase.Count)
    End Sub
    ''' <summary>
    ''' Repeats the Resize layout but leaves the selection alone, then invalidates so the separator
    ''' lines are redrawn.
    ''' </summary>
    Private Sub uStyle_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        On Error Resume Next
        ' Location PAEN / PSLA / PSLC
        PAEN.Left = 3
        PAEN.Top = MSNU.Top + MSNU.Height + 4
        PAEN.Width = Me.Width - 30
        PAEN.Height = Me.Height - MSNU.Height - 8

        PSLA.Left = Me.Width - 24
        PSLC.Left = Me.Width - 24
        PSLA.Top = MSNU.Top + MSNU.Height + 12
        PSLC.Top = Me.Height - 28


        PSCL.Left = Me.Width - 24
        PSCL.Top = Me.Height - 40
        PSLF.Left = Me.Width - 24
        PSLF.Top = PSCL.Top + PSCL.Height + 5

        Invalidate()
    End Sub

    Private Sub uStyle_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        On Error Resume Next

        e.Graphics.DrawLine(frmMain.LineColor, 0, MSNU.Top + MSNU.Height + 1, sender.Width + 1, MSNU.Top + MSNU.Height + 1)
        e.Graphics.DrawLine(frmMain.LineColor, 0, PAEN.Top + PAEN.Height + 11, sender.Width + 1, PAEN.Top + PAEN.Height + 11)
    End Sub
#End Region

#Region "  Help Interface  "
    Public Sub ToolTipHelp(ActiveOf As Boolean)
        On Error Resume Next
        HelpInterface = ActiveOf


        BlockTip.Active = ActiveOf
        BlockTip.IsBalloon = False
        ' A zero delay shows the tip at once, and an AutoPopDelay of Short.MaxValue (32767 ms)
        ' keeps it up for about 33 seconds.
        BlockTip.AutomaticDelay = 0
        BlockTip.AutoPopDelay = Short.MaxValue
        BlockTip.UseFading = True
        BlockTip.UseAnimation = True
        ' OwnerDraw must be True for the Draw event, and so BlockTip_Draw, to fire.
        BlockTip.OwnerDraw = True

        Select Case ActiveOf
            Case Is = True

                ' Text is set only when activating; when deactivating, Active = False alone stops
                ' the tip from showing.
                BlockTip.SetToolTip(Me, frmMain.ToolTextCorrect(Y10000D) & TipTextSpace)

        End Select

    End Sub

    Private Sub BlockTip_Draw(sender As Object, e As DrawToolTipEventArgs) Handles BlockTip.Draw
        On Error Resume Next
        TopTipDraw(sender, e, e.ToolTipText)
    End Sub
    Private Sub BlockTip_Popup(sender As Object, e As PopupEventArgs) Handles BlockTip.Popup
        On Error Resume Next
        TopTipPopup(sender, e)
    End Sub
#End Region

#Region "  Mice  "

    Private Sub PTEM_Click(sender As Object, e As EventArgs) Handles PTEM.Click
        On Error Resume Next
        ' Focusing PTEM after the refresh lets it receive mouse wheel events.
        frmMain.GraphicsUpdate()

        sender.Focus()

    End Sub

    Private Sub PTEM_MouseDown(sender As Object, e As MouseEventArgs) Handles PTEM.MouseDown
        On Error Resume Next

        Select Case e.Button

            Case Is = MouseButtons.Left


                frmMain.PNSS.BringToFront()
                frmMain.PNSN.BringToFront()
                ' VariantIndex and BodyIndex are cleared before the hit test. A click outside every
                ' tile leaves BodyIndex at -1, so no tile is selected below.
                VariantIndex = -1
                BodyIndex = -1

                ' With no stored rectangles nothing can be hit, so both indexes stay -1.
                If LocationBase.Count = 0 Then

                Else
                    Dim ins As String
                    Dim ParameterLocation() As String

                    Dim i As Integer
                    Dim x, y, W, H As Integer

                    i = 0

                    For Each ins In LocationBase

                        ' Each entry has the form "x|y|width|height" and is converted implicitly
                        ' to Integer. Both edges count as inside: for "10|20|50|30", a click at
                        ' (60, 50) hits. The loop does not stop at a match, so where rectangles
                        ' overlap, the last one wins.
                        ParameterLocation = Split(ins, "|")
                        x = (ParameterLocation(0))
                        y = (ParameterLocation(1))
                        W = (ParameterLocation(2))
                        H = (ParameterLocation(3))

                        Select Case e.X
                            Case x To x + W

                                Select Case e.Y
                                    Case y To y + H

                                        BodyIndex = i

                                    Case Else


                                End Select

                            Case Else


                        End Select

                        ' i tracks the position in LocationBase, so BodyIndex is that entry's
                        ' index.
                        i = i + 1
                    Next


                    Select Case BodyIndex
                        Case Is = -1
                        Case Else

                            Select Case BodyIndex
                                Case Is > LocationBase.Count - 1


                                Case Else
                                    ' A hit selects the tile, applies its colour through
                                    ' VariantColor, repaints PTEM and then calls ItemName.
                                    VariantIndex = BodyIndex
                                    VariantColor(BodyIndex)
                                    sender.Invalidate()

                                    ItemName()

                                    ' ItemClick runs only when ObjectBase has items and SelectedOf
                                    ' is not -1.
                                    If ObjectBase.Count = 0 Then


                                    Else
                                        Select Case SelectedOf
                                            Case Is = -1

                                            Case Else
                                                ItemClick()


                                        End Select

                                    End If

                            End Select

                    End Select

                    Exit Select
                End If

        End Select

    End Sub

    Private Sub PTEM_MouseMove(sender As Object, e As MouseEventArgs) Handles PTEM.MouseMove
        On Error Resume Next

        ' Hovering gives PTEM focus, so the wheel works without a click first.
        Select Case sender.Focused
            Case Is = False
                sender.Focus()
        End Select

    End Sub

    Private Sub PTEM_MouseWheel(sender As Object, e As MouseEventArgs) Handles PTEM.MouseWheel
        On Error Resume Next


        Select Case My.Computer.Mouse.WheelExists
            Case Is = True

                ' Only deltas of exactly +120 or -120 scroll, mapped to ScrollDelta(1) and
                ' ScrollDelta(2). Other deltas, such as 240 from a fast spin, are ignored.
                Select Case e.Delta
                    Case Is = CInt("120")


                        ScrollDelta(1)

                    Case Is = CInt("-120")

                        ScrollDelta(2)

                End Select

            Case Is = False

        End Select

        ' UpdateOf runs after every wheel event, even one that scrolled nothing.
        UpdateOf()
    End Sub

#End Region

End Class
