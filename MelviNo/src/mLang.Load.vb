Imports System.Reflection

Partial Module mLang

    ''' <summary>
    ''' Loads a language file of lines "KEY = text", the format the viewer (PelvoMex) reads,
    ''' into the public text fields of mLang: the key names the field, matched without regard to
    ''' case, and unknown keys are ignored. &amp; is doubled for menus, {BR}, &lt;BR&gt; and &lt;/BR&gt;
    ''' become line breaks, ST texts are lowercased with the product names restored, and the first
    ''' letter is uppercased. "PaperAndEdge = " lines (category|key|code|width|height) make up the
    ''' paper dialog's table anew. A missing file keeps the texts and the table as they are.
    ''' </summary>
    Private Sub LoadLanguages(ByVal FileName As String)

        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor

        If IO.File.Exists(FileName) = True Then

            PaperAndEdge.Clear()
            Dim File_Read As Integer = FreeFile()
            FileOpen(File_Read, FileName, OpenMode.Input)
            While Not (EOF(File_Read))
                System.Windows.Forms.Application.DoEvents()

                Dim s As String = LineInput(File_Read)

                If s <> "" Then

                    ' Spaces around the "=" are removed. Text after a second "=" is dropped, and a
                    ' line with no "=" sets nothing.
                    s = Replace(s, " = ", "=")
                    s = Replace(s, " =", "=")
                    s = Replace(s, "= ", "=")

                    Dim parts() As String = Split(s, "=")

                    parts(1) = Replace(parts(1), "&", "&&")
                    parts(1) = Replace(parts(1), "</BR>", vbCrLf)
                    parts(1) = Replace(parts(1), "<BR>", vbCrLf)
                    parts(1) = Replace(parts(1), "{BR}", vbCrLf)
                    parts(1) = Replace(parts(1), " ", "  ")

                    ' One leading and one trailing space are dropped.
                    If Strings.Left(parts(1), 1) = " " Then parts(1) = Strings.Right(parts(1), Len(parts(1)) - 1)
                    If Strings.Right(parts(1), 1) = " " Then parts(1) = Strings.Left(parts(1), Len(parts(1)) - 1)

                    parts(1) = Replace(parts(1), "  ", " ")

                    If Strings.Left(parts(0), 2) = "ST" Then parts(1) = StrConv(parts(1), VbStrConv.Lowercase)

                    parts(1) = Replace(parts(1), LCase("CalvaVex Studio Viewer"), "CalvaVex Studio Viewer")
                    parts(1) = Replace(parts(1), LCase("Studio Viewer"), "Studio Viewer")
                    parts(1) = Replace(parts(1), LCase("CalvaVex Creative Studio"), "CalvaVex Creative Studio")
                    parts(1) = Replace(parts(1), LCase("Creative Studio"), "Creative Studio")
                    parts(1) = Replace(parts(1), LCase("CalvaVex Creative"), "CalvaVex Creative")
                    parts(1) = Replace(parts(1), LCase("CalvaVex Studio"), "CalvaVex Studio")
                    parts(1) = Replace(parts(1), LCase("BELDANIX"), "BELDANIX")
                    parts(1) = Replace(parts(1), LCase("CalvaVex"), "CalvaVex")
                    parts(1) = Replace(parts(1), LCase("Brisanix Telrelix"), "Brisanix Telrelix")

                    parts(1) = UppercaseFirstLetter(parts(1))

                    Dim FieldOf As FieldInfo = Nothing
                    FieldOf = GetType(mLang).GetField(parts(0), BindingFlags.Public Or BindingFlags.Static Or BindingFlags.IgnoreCase)
                    If FieldOf IsNot Nothing AndAlso FieldOf.FieldType Is GetType(String) Then FieldOf.SetValue(Nothing, parts(1))
                    If UCase(parts(0)) = "PAPERANDEDGE" Then PaperAndEdge.Add(parts(1))

                End If
            End While

            FileClose(File_Read)

        End If

        Cursor.Current = Cursors.Default

    End Sub

End Module
