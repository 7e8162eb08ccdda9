Partial Public Class uView

    ''' <summary>
    ''' The fields of an object record ("|"-separated, in the order SetSettings builds it) that the
    ''' list reads.
    ''' </summary>
    Public Enum Fx
        ID = 0
        ShapeCode = 2
        LinkID = 38
        ''' <summary>Visible ("True" or "False").</summary>
        FXState = 39
        ShapeName = 43
        ''' <summary>The object's own colour, pen A.</summary>
        FXColor = 45
        ''' <summary>The text colour, which type 1700 shows instead of pen A.</summary>
        LineColor = 48
    End Enum

    ''' <summary>
    ''' Paints one row per object at index × BodyHeight, the layout PTEM_MouseDown maps clicks to:
    ''' the visibility mark from Column01, the colour swatch from Column02, the name from Column03
    ''' and, from Column04, the link icons that DrawLinks draws for the selected object. The
    ''' selected row and the rows marked in CheckBase (keyed by row index) get a band.
    ''' </summary>
    Private Sub DrawList(ByVal g As Graphics, ByVal Obj As Object)
        On Error Resume Next

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        Dim pD() As String
        Dim pF As Pen
        Dim pH As New Pen(Color.FromArgb(160, 160, 160)) 'Hidden objects
        Dim pM As New Pen(Color.FromArgb(232, 238, 248)) 'Selection band
        Dim yO As Integer = 0

        For Each _o In ObjectBase

            pD = Split(_o, "|")

            Dim bY As Integer = yO * BodyHeight
            Dim sO As Boolean = (yO = SelectedOf)
            Dim vO As Boolean = True
            Dim tC As Color = TitleColor.Color

            Select Case sO OrElse CheckBase.Contains(CStr(yO))

                Case True

                    DrawRoundEdged(g, True, False, pM, Column01 + 1, bY + 1, Obj.Width - 3, BodyHeight - 2, 6)

            End Select

            ' A filled dot is a shown object, a ring a hidden one.
            vO = CBool(pD(Fx.FXState))

            Select Case vO

                Case True

                    g.FillEllipse(TitleColor.Brush, Column01 + 8, bY + 7, 8, 8)

                Case Else

                    g.DrawEllipse(pH, Column01 + 8, bY + 7, 8, 8)
                    tC = pH.Color

            End Select

            ' The swatch shows what DrawListColor shows for the selected object.
            pF = ToColor(pD(Fx.FXColor))

            Select Case pD(Fx.ShapeCode)

                Case "1700"

                    pF = ToColor(pD(Fx.LineColor))

            End Select

            g.FillEllipse(New SolidBrush(pF.Color), Column02 + 4, bY + 4, 14, 14)
            g.DrawEllipse(frmMain.LineColor, Column02 + 4, bY + 4, 14, 14)

            ' "0" marks a shape with no name of its own; frmName shows it as "Shape n" as well.
            Dim nO As String = pD(Fx.ShapeName)

            Select Case nO

                Case "0", ""

                    nO = mLang.SH1040A & " " & (yO + 1)

            End Select

            TextRenderer.DrawText(g, nO, TitleFont, New Rectangle(Column03, bY, Column04 - Column03, BodyHeight), tC, TitleFlags)

            g.DrawLine(frmMain.LineColor, Column01, bY + BodyHeight, Obj.Width, bY + BodyHeight)

            yO += 1

        Next

        Select Case SelectedOf

            Case Is <> -1

                DrawLinks(g, Split(ObjectBase(SelectedOf), "|")(Fx.LinkID))

        End Select

    End Sub
    ''' <summary>
    ''' The header over the list: the titles of its four columns and, left of Column04 on rows 1 to
    ''' 10, the button of PIIN_MouseDown (select by the same colour), which shows the selected
    ''' object's colour as DrawListColor draws it, at 70 %.
    ''' </summary>
    Private Sub PIIN_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        On Error Resume Next

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        TextRenderer.DrawText(e.Graphics, mLang.SH1000A, TitleFont, New Rectangle(Column01 + 2, 0, Column02 - Column01 - 2, sender.Height), TitleColor.Color, TitleFlags)
        TextRenderer.DrawText(e.Graphics, mLang.SH1010A, TitleFont, New Rectangle(Column02 + 2, 0, Column03 - Column02 - 2, sender.Height), TitleColor.Color, TitleFlags)
        TextRenderer.DrawText(e.Graphics, mLang.SH1020A, TitleFont, New Rectangle(Column03, 0, Column04 - Column03 - 16, sender.Height), TitleColor.Color, TitleFlags)
        TextRenderer.DrawText(e.Graphics, mLang.SH1030A, TitleFont, New Rectangle(Column04 + 2, 0, sender.Width - Column04 - 2, sender.Height), TitleColor.Color, TitleFlags)

        e.Graphics.TranslateTransform(Column04 - 14, 1)
        e.Graphics.ScaleTransform(0.7F, 0.7F)
        DrawListColor(e.Graphics, sender)
        e.Graphics.ResetTransform()

        e.Graphics.DrawLine(frmMain.LineColor, 0, sender.Height - 1, sender.Width, sender.Height - 1)

    End Sub
End Class
