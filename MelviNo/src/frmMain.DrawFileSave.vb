Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Threading

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    Public Sub SaveOfDraw(Optional ByVal FileName As String = "")

        ' Destaca um texto ou objeto antes de sair salvando
        Dim Rtn As Boolean = True

        ' From here on a failing statement is skipped and the next one runs. A short record or a
        ' bad path therefore leaves variables at their previous values instead of raising; Err is
        ' read where such a failure would spoil the drawing, and the save then says so.
        On Error Resume Next

        Dim FileNumber As String

        ' Leaves before PreventMouse is set and before the release timer starts when nothing is
        ' selected.
        Select Case CheckObjectSelected(True, False, False)
            Case False
                Exit Sub
        End Select

        ' Set before the dialog opens and not cleared in this method.
        PreventMouse = True

        Dim fName As String
        Dim saveFile As SaveFileDialog

        ' Informação FileName, com a extensão e nome do objeto ou não
        ' C:\CalvaVex Creative Studio\Drawings\import.eftdo
        ' import.eftdo
        fName = System.IO.Path.GetFileName(FileName)
        ' Subtracting zero keeps the whole name, extension included.
        fName = Microsoft.VisualBasic.Left(fName, Len(fName) - 0)

        saveFile = New SaveFileDialog

        With saveFile
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .Filter = "Freehand Drawing File|*.efdrw|Freehand Text File|*.txt"
            ' FilterIndex is 1-based: 1 selects *.efdrw and 2 selects *.txt.
            .FilterIndex = TextFileIndex

            ' Informação FileName, com a extensão e caminho ou não
            ' C:\CalvaVex Creative Studio\Drawings\import.eftdo
            Select Case System.IO.File.Exists(FileName)
                ' Rtn is always True here, so this case matches when the file exists.
                Case Rtn
                    .InitialDirectory = System.IO.Path.GetDirectoryName(FileName)
                    .FileName = fName
                Case Else
                    Dim InitialPath As String

                    ' Verifica de início se o drawings não existe
                    InitialPath = Application.StartupPath & "\Drawings"

                    Select Case System.IO.Directory.Exists(InitialPath)
                        Case Rtn
                            .InitialDirectory = InitialPath
                        Case Else
                            ' Carregar da instalação default
                            .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    End Select

                    ' When the file does not exist, the whole FileName text is handed to the
                    ' dialog as the suggested name.
                    .FileName = FileName
            End Select

            If .ShowDialog() = DialogResult.OK Then
                ' Processes pending window messages, such as repaints, before the file work
                ' starts.
                Application.DoEvents()
                GeometryFileName = .FileName
                Select Case System.IO.File.Exists(GeometryFileName & ".tmp")
                    Case Rtn
                        System.IO.File.Delete(GeometryFileName & ".tmp")
                End Select

                ' Writing and then removing a ".tmp" file beside the target shows the folder is
                ' writable. If the temp file is missing afterwards, the save says so and jumps to
                ' EndSub, and the old drawing stays.
                FileNumber = FreeFile()
                FileOpen(FileNumber, GeometryFileName & ".tmp", OpenMode.Output, OpenAccess.Write)
                Print(FileNumber, vbCrLf)
                Print(FileNumber, "[Temp File]" + vbCrLf)
                Print(FileNumber, GeometryFileName & vbCrLf)
                FileClose(FileNumber)

                Select Case System.IO.File.Exists(GeometryFileName & ".tmp")
                    Case Rtn
                        System.IO.File.Delete(GeometryFileName & ".tmp")
                    Case Else
                        MsgBox("Can't save file: " & Err.Description & vbNewLine & "Filename: " & GeometryFileName, MsgBoxStyle.Critical, ApplicationTitle)
                        GoTo EndSub
                End Select

                ' Salva os arquivos baseados no código de leitura do arquivo
                ' objeto na planilha

                Dim NewPathShape As System.Drawing.Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath()

                ' NewPathShape contem o caminho da forma e iterador para definição
                ' de quatro pontos do caminho 2D
                ' An empty PathShape (nothing drawn yet, or a freehand without points drawn last)
                ' is not handed to AddPath, which kills the process under Mono's GDI+.
                If Guardian.PathShape.PointCount > 0 Then NewPathShape.AddPath(Guardian.PathShape, False)

                Dim NewGra As System.Drawing.Drawing2D.GraphicsPathIterator = New System.Drawing.Drawing2D.GraphicsPathIterator(NewPathShape)

                Dim NewReg As System.Drawing.Region = New System.Drawing.Region(NewPathShape)

                ' Matriz e escala da geometria

                Dim NewMatGeometry As System.Drawing.Drawing2D.Matrix = New System.Drawing.Drawing2D.Matrix()

                Dim NewRegionDataSize As System.Drawing.Drawing2D.RegionData = NewReg.GetRegionData()
                Dim NewCounter As Integer = 0
                Dim NewRegionData As String = ""
                Dim lastNewRegionData As String = ""

                ' Extrai os pontos para define o caminho nométrico da geometria

                Dim NewArrayString As String
                Dim NewArrayPoints() As String
                Dim NewSplitPoints() As String
                Dim NewPoint1 As String
                Dim NewPoint2 As String
                Dim NewPoint3 As String
                Dim NewPoint4 As String
                Dim NewMovePoints As String = ""

                Dim NewDescriptionShape As String = ""

                ' Verifica se o objeto marcado está desenhando
                ' A constante Guardian.SelectedOf resulta em
                ' -1 ou um < número >= 0

                Err.Clear()
                Select Case Guardian.SelectedOf

                    ' With no selection the description and points stay empty, and only the region
                    ' is written.
                    Case -1

                    Case Else
                        ' Desta forma não capturamos a descrição original do arquivo.
                        Dim NewLineMsg() As String

                        ' O delimitador é o '|' último caractere útil
                        NewLineMsg = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")

                        ' Records whose third field is "700" reuse their stored field 12 as move
                        ' points. Other records are rebuilt from the path.
                        Select Case NewLineMsg(2)
                            Case "700"
                                NewArrayPoints = Split(NewLineMsg(10), ",")

                                Dim fNameDesc As String

                                ' The file name without folder or extension: "notes.txt" gives
                                ' "notes", and "house.efdrw" gives "house".
                                fNameDesc = System.IO.Path.GetFileNameWithoutExtension(GeometryFileName)

                                ' Calcula o valor do ponto
                                ' de movimentação da geometria
                                ' 0;1.36 0;1.36#0;1.36 0.107812;1.36#0.00455826;1.29487 0.107812;1.36
                                NewMovePoints = Guardian.ObjectMovePoints(NewLineMsg(12), 0, 0, 0, 0)

                                ' ObjectMovePoints output can end in "#". Trimming it keeps the
                                ' list from ending in an empty segment.
                                Select Case Strings.Right(NewMovePoints, 1)
                                    Case "#"
                                        NewMovePoints = Microsoft.VisualBasic.Left(NewMovePoints, Len(NewMovePoints) - 1)
                                End Select

                                NewDescriptionShape = fNameDesc & "|" & NewLineMsg(1) & "|" & NewLineMsg(2) & "|" & NewArrayPoints(0) & "|" & NewLineMsg(14)

                            Case Else
                                ' Curved paths are saved with an empty points list.
                                Select Case NewGra.HasCurve()

                                    Case Rtn
                                        NewArrayPoints = Split(NewLineMsg(10), ",")
                                        Dim fNameDesc As String

                                        fNameDesc = System.IO.Path.GetFileNameWithoutExtension(GeometryFileName)

                                        NewMovePoints = ""
                                        NewDescriptionShape = fNameDesc & "|" & NewLineMsg(1) & "|" & NewLineMsg(2) & "|" & NewArrayPoints(0) & "|" & NewLineMsg(14)

                                    Case Else
                                        NewArrayString = ""
                                        For Each NewMyPoint As System.Drawing.PointF In NewPathShape.PathPoints
                                            ' Each path point is written twice as one x,y,x,y
                                            ' segment, so (3,4) becomes "3,4,3,4#".
                                            NewArrayString = NewArrayString & NewMyPoint.X & "," & NewMyPoint.Y & "," & NewMyPoint.X & "," & NewMyPoint.Y & "#"
                                        Next

                                        Select Case Strings.Right(NewArrayString, 1)
                                            Case "#"
                                                NewArrayString = Microsoft.VisualBasic.Left(NewArrayString, Len(NewArrayString) - 1)
                                        End Select

                                        NewArrayPoints = Split(NewLineMsg(10), ",")

                                        Dim fNameDesc As String

                                        fNameDesc = System.IO.Path.GetFileNameWithoutExtension(GeometryFileName)

                                        ' Calcula o valor do ponto
                                        ' de movimentação da geometria
                                        ' 0;1.36 0;1.36#0;1.36 0.107812;1.36#0.00455826;1.29487 0.107812;1.36
                                        NewMovePoints = Guardian.ObjectMovePoints(NewArrayString, 0, 0, 0, 0)

                                        Select Case Strings.Right(NewMovePoints, 1)
                                            Case "#"
                                                NewMovePoints = Microsoft.VisualBasic.Left(NewMovePoints, Len(NewMovePoints) - 1)
                                        End Select

                                        ' <objeto[0]>|<fillStyle[1]>|<lineWidth[2]>|<strokeStyle[3]>|<status[ -1 flipH(.047222,-.25) 0]>|
                                        ' [4]<globalAlpha[ 0.648325 ]>|[5]<shapeAlpha[ 1 ]>|[6]<fillAlpha[.0000001]>|[7]<fillAlpha0>|
                                        ' [8]<fillShape0[ 0 ]>|[9]<path[ 170,170,471,471#471,471,438.5,436.5#438.5,436.5,421.5,454#421.5,454,402,428.5#402,428.5,466.5,365#466.5,365,170,170 ]>|
                                        ' [10]<arrayString[ 0.251374,0.692222,0.90625,0.36838#0.90625,0.378741,0.837612,0.428571#0.837612,0.428571,0.789973,0.473901#0.789973,0.473901,0.722222,0.400367#0.722222,0.400367,0.994228,0.103478 ]>|

                                        ' [11]<movePoints[ 0.251374,0.692222;0.251374,0.692222#0.602249,0.726863;0.602249,0.726863#0.547603,0.765138;0.547603,0.765138#0.500208,0.72649;0.500208,0.72649#0.570668,0.60706 ]>|

                                        ' [12]<movePoints[ 0;1.36 0;1.36#0;1.36 0.107812;1.36#0.00455826;1.29487 0.107812;1.36 ]>|

                                        ' 0;.333333 0;.333333#0;.333333 0.0911058;.333333#.0326507;.338 0.0911058;.341127 ]>|[13]<dashPattern[ 1|1 ]>|
                                        ' [14]<objectComport[700 - Maximized, 675 - Maximized, .736843, .25]>

                                        NewDescriptionShape = fNameDesc & "|" & NewLineMsg(1) & "|700|1000|" & NewLineMsg(14)
                                End Select
                        End Select
                End Select

                ' A selected record too short for the fields read above leaves the description
                ' unset, so the save says so and stops before any file is written.
                If Err.Number <> 0 Then
                    MsgBox("Can't save file: " & Err.Description & vbNewLine & "Filename: " & GeometryFileName, MsgBoxStyle.Critical, ApplicationTitle)
                    GoTo EndSub
                End If

                ' Define as informações de geometria por string

                Dim MyPoint() As String

                ' Monta a matriz de RegionData para escrita
                NewRegionData = ""
                ' The byte count of the region data only caps the number of passes. The loop ends
                ' when a scan string repeats the previous one.
                For Each NewPoint As String In NewRegionDataSize.Data
                    Dim NewRows As String
                    ' Pega os 4 valores de NewPoint aqui sobre o buffer da Matriz
                    NewRows = NewReg.GetRegionScans(NewMatGeometry).GetValue(NewCounter).ToString
                    ' Each scan is RectangleF text such as "{X=10,Y=20,Width=30,Height=5}".
                    ' Splitting on "," and then "=" yields "10", "20", "30" and "5}".
                    Select Case NewRows
                        Case lastNewRegionData
                            Exit For
                    End Select
                    lastNewRegionData = NewRows
                    MyPoint = Split(NewRows, ",")
                    NewPoint1 = MyPoint(0)
                    NewSplitPoints = Split(NewPoint1, "=")
                    NewPoint1 = NewSplitPoints(1)

                    NewPoint2 = MyPoint(1)
                    NewSplitPoints = Split(NewPoint2, "=")
                    NewPoint2 = NewSplitPoints(1)

                    NewPoint3 = MyPoint(2)
                    NewSplitPoints = Split(NewPoint3, "=")
                    NewPoint3 = NewSplitPoints(1)

                    NewPoint4 = MyPoint(3)
                    NewSplitPoints = Split(NewPoint4, "=")
                    NewPoint4 = NewSplitPoints(1)

                    NewPoint1 = Replace(NewPoint1, ",", ".")
                    NewPoint2 = Replace(NewPoint2, ",", ".")
                    NewPoint3 = Replace(NewPoint3, ",", ".")
                    NewPoint4 = Replace(NewPoint4, ",", ".")

                    ' Val stops at the first non-numeric character, so "5}" reads as 5. The
                    ' example writes "10,20,40,25#" as left, top, right, bottom.
                    NewRegionData = NewRegionData & NewPoint1 & "," & NewPoint2 & "," & Val(NewPoint1) + Val(NewPoint3) & "," & Val(NewPoint2) + Val(NewPoint4) & "#"

                    NewCounter = NewCounter + 1
                Next

                FileNumber = FreeFile()

                ' The drawing goes to the ".tmp" file first and replaces the existing one only when
                ' the whole write went through, so a failed write leaves the old drawing.
                Err.Clear()
                FileOpen(FileNumber, GeometryFileName & ".tmp", OpenMode.Output, OpenAccess.Write)
                ' Layout: a blank line, then three bracketed sections, each with one tagged line
                ' and blank lines between them.
                Print(FileNumber, Chr(13) + Chr(10))
                Print(FileNumber, "[Shape Description and Code]" & vbCrLf)
                Print(FileNumber, "<Description>" & NewDescriptionShape & "</Description>" & vbCrLf)
                Print(FileNumber, Chr(13) + Chr(10))
                Print(FileNumber, Chr(13) & Chr(10))
                Print(FileNumber, "[Drawing an Array of Points]" & vbCrLf)
                Print(FileNumber, "<Points>" & NewMovePoints & "</Points>" & vbCrLf)
                Print(FileNumber, Chr(13) + Chr(10))
                Print(FileNumber, Chr(13) & Chr(10))
                Print(FileNumber, "[Region Array of Points]" & vbCrLf)
                Print(FileNumber, "<Region>" & NewRegionData & "</Region>" & vbCrLf)
                Print(FileNumber, Chr(13) + Chr(10))
                FileClose(FileNumber)

                If Err.Number = 0 Then
                    Select Case System.IO.File.Exists(GeometryFileName)
                        Case Rtn
                            System.IO.File.Delete(GeometryFileName)
                    End Select
                    System.IO.File.Move(GeometryFileName & ".tmp", GeometryFileName)
                End If
                If Err.Number <> 0 Then
                    MsgBox("Can't save file: " & Err.Description & vbNewLine & "Filename: " & GeometryFileName, MsgBoxStyle.Critical, ApplicationTitle)
                End If

                NewGra.Dispose()
                NewReg.Dispose()
                NewMatGeometry.Dispose()
                NewPathShape.Dispose()

                Application.DoEvents()
            End If

        End With

EndSub:

        saveFile.Dispose()

        ' Reached after a save, a cancel or a failed save. The 500 ms timer is restarted
        ' only if it is not already running.
        If TmRelease.Enabled = False Then
            TmRelease.Interval = 500
            TmRelease.Enabled = True
        End If

        Exit Sub

    End Sub

    Private Sub pDRAW_Paint(sender As Object, e As Windows.Forms.PaintEventArgs) Handles pDRAW.Paint
        ' An exception from NavigatePaint ends the handler quietly, so painting never raises.
        On Error Resume Next
        NavigatePaint(sender, e)
    End Sub

End Class
