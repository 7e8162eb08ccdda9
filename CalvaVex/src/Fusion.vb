' Routes a numeric shape code to the matching SH handler, passing along a GraphicsPath, a box
' given as x, y, width and height, and a command string. Each handler gets either the whole
' command or only the text before its first comma, depending on the code.
Partial Public Class Fusion

    ''' <summary>
    ''' The call always returns normally: any exception raised while splitting or inside a handler
    ''' is caught and discarded, so the caller gets no sign of failure.
    ''' </summary>
    Sub ShapesUniverse(ByVal CodeOf As Integer, ByVal PathOf As System.Drawing.Drawing2D.GraphicsPath, _
                    ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single, _
                    ByVal CommandOf As String)
        Try
            ' Split is done once, before dispatch, and is used only by the first-field cases. For
            ' example, "5,2" gives "5" in tmp(0), and "5" with no comma also gives "5".
            Dim tmp() As String = Split(CommandOf, ",")

            ' There is no Case Else, so an unlisted code such as 1365 does nothing.
            Select Case CodeOf

                Case 1300
                    SH1300(CommandOf, PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1305
                    SH1305(CommandOf, PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1310
                    ' Codes 1310, 1315, 1330, 1335, 1350, 1360, 1370, 1380, 1390 and 1395 pass
                    ' only tmp(0). The other codes pass CommandOf unchanged.
                    SH1310(tmp(0), PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1315
                    SH1315(tmp(0), PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1320
                    SH1320(CommandOf, PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1325
                    SH1325(CommandOf, PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1330
                    SH1330(tmp(0), PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1335
                    SH1335(tmp(0), PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1340
                    SH1340(CommandOf, PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1345
                    SH1345(CommandOf, PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1350
                    SH1350(tmp(0), PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1355
                    SH1355(CommandOf, PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1360
                    SH1360(tmp(0), PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1370
                    SH1370(tmp(0), PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1380
                    SH1380(tmp(0), PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1390
                    SH1390(tmp(0), PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
                Case 1395
                    SH1395(tmp(0), PathOf, xOf, yOf, wOf, hOf)
                    Exit Sub
            End Select
        Catch ex As Exception
        End Try
    End Sub


End Class
