' Reads a text file of prism outlines and builds them in the Revit model as adaptive family
' instances. It then gives each instance its comment and type, sets a soil material on the types
' listed in a grid, and can join the instances' geometry. Make drives the whole run. It maps point
' counts to prism families, calls LoadPoints (which checks every number through TryParse), and
' then runs up to three transactions in a fixed order: placement, material assignment and joining.
' The later two find instances by the "_ZENMETRO" type names that placement assigns, so placement
' has to commit first. CreateRebar3 builds a single straight bar in a host.
Imports System.IO
Imports Autodesk.Revit.Attributes
Imports Autodesk.Revit.UI
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.DB.Architecture
Imports Autodesk.Revit.DB.Structure
Imports Autodesk.Revit.ApplicationServices
Imports Autodesk.Revit.DB.Analysis
Imports Autodesk.Revit.UI.Selection


Partial Public Class NextSampleCommand
    Implements IExternalCommand

    Private Function CreateRebar3(ByVal document As Document, host As FamilyInstance, ByVal barType As RebarBarType, ByVal hookType As RebarHookType) As Rebar

        ' The start point is the division of ix, iy and iz by _foot_to_mm, with dxgipro and
        ' dygipro added to X and Y only.
        Dim StartPointRebar As XYZ = New XYZ(ix / _foot_to_mm + dxgipro, iy / _foot_to_mm + dygipro, iz / _foot_to_mm)

        Dim norm As XYZ

        ' skod1 must be one of the listed codes, or norm and EndPointRebar are never assigned. For
        ' example, code "1" gives normal (1,0,0) and a bar along Y, which lies in the plane of
        ' that normal.
        If skod1 = "1" Or skod1 = "3" Or skod1 = "5" Then norm = New XYZ(1, 0, 0)
        If skod1 = "2" Or skod1 = "4" Or skod1 = "6" Or skod1 = "600" Or skod1 = "7" Then norm = New XYZ(0, 1, 0)
        If skod1 = "55" Or skod1 = "66" Then norm = New XYZ(0, 0, 1)
        Dim EndPointRebar As XYZ
        ' The end point differs from the start in one coordinate only, so the bar is parallel to
        ' an axis. Codes 1, 3 and 66 run along Y. Codes 2, 4 and 55 run along X, with iy1 taken as
        ' the X end. Codes 5, 6, 600 and 7 run along Z.
        If skod1 = "1" Or skod1 = "3" Or skod1 = "66" Then EndPointRebar = New XYZ(StartPointRebar.X, iy1 / _foot_to_mm + dygipro, StartPointRebar.Z)
        If skod1 = "2" Or skod1 = "4" Or skod1 = "55" Then EndPointRebar = New XYZ(iy1 / _foot_to_mm + dxgipro, StartPointRebar.Y, StartPointRebar.Z)
        If skod1 = "5" Or skod1 = "6" Or skod1 = "600" Or skod1 = "7" Then EndPointRebar = New XYZ(StartPointRebar.X, StartPointRebar.Y, iy1 / _foot_to_mm)


        Dim rebarLine As Line = Line.CreateBound(StartPointRebar, EndPointRebar)

        Dim rebarCurves As IList(Of Curve) = New List(Of Curve)
        rebarCurves.Add(rebarLine)

        ' The same hook type goes on both ends, with opposite hook orientations. The two True
        ' flags let Revit reuse a matching shape or create a new one.
        Return Rebar.CreateFromCurves(document, RebarStyle.Standard, barType,
                                        hookType, hookType, host, norm, rebarCurves,
                                        RebarHookOrientation.Right, RebarHookOrientation.Left, True, True)

    End Function

    ''' <summary>
    ''' Размещение и настройка семейств на основе данных из файла
    ''' </summary>
    ''' <param name="doc"></param>
    Public Sub Make(doc As Document)

        ' All family types in the document are gathered here. The list below keeps only the
        ' "_ZENMETRO" ones, and the per-element loop scans that list.
        Dim collectorFs = New FilteredElementCollector(doc).OfClass(GetType(FamilySymbol))

        ' Types whose names contain "_ZENMETRO" are the targets for the type change below.
        Dim collectorFSymbols = collectorFs.Cast(Of FamilySymbol)().Where(Function(f) f.Name.Contains("_ZENMETRO"))
        Dim fSymbDict As List(Of FamilySymbol) = collectorFSymbols.ToList()
        Dim collectorFamilies = New FilteredElementCollector(doc).OfClass(GetType(Family))
        ' Only families whose names start with "Zenmetro-geo_" count as prism families. At least
        ' one must be loaded.
        Dim collFamilies = collectorFamilies.Cast(Of Family)().Where(Function(f) f.Name.StartsWith("Zenmetro-geo_"))
        Dim fSymbFamily As List(Of Family) = collFamilies.ToList()

        If fSymbFamily.Count = 0 Then
            Throw New ArgumentException("Загрузите семейства с именем Zenmetro-geo_4")
        End If

        Dim collectorMaterials = New FilteredElementCollector(doc).OfClass(GetType(Material))
        ' ToDictionary throws if two materials share a name. A name from the file or the grid must
        ' match a material name exactly.
        Dim materialDict As Dictionary(Of String, ElementId) = collectorMaterials.Cast(Of Material).ToDictionary(
               keySelector:=Function(m) m.Name, elementSelector:=Function(m) m.Id)


        ' The key is the number of base points and the value is the first type of the family with
        ' that count.
        Dim dictFamilySymbols As Dictionary(Of Integer, FamilySymbol) = New Dictionary(Of Integer, FamilySymbol)

        For Each f As Family In fSymbFamily

            ' The text after the last underscore is the number of adaptive base points, e.g.
            ' "Zenmetro-geo_4" gives 4. If two families share a count, the first one found is
            ' used.
            Dim lastStr As String = f.Name.Split("_"c).Last

            ' The 3 never survives: TryParse overwrites it, and a failed parse throws on the next
            ' lines.
            Dim countPoints As Integer = 3
            Dim isSuccessParse As Boolean = Int32.TryParse(lastStr, countPoints)
            If Not isSuccessParse Then
                Throw New ArgumentException("Неверный формат имени семейства")
            End If
            If Not dictFamilySymbols.ContainsKey(countPoints) Then
                ' First throws if the family has no types.
                Dim fSymb As FamilySymbol = doc.GetElement(f.GetFamilySymbolIds.First)
                dictFamilySymbols.Add(countPoints, fSymb)
            End If
        Next

        ' The file is parsed before any transaction starts, so a bad file throws without changing
        ' the model.
        Dim elementsInfo As List(Of ElemInfo) = LoadPoints(sf)

        ' An exception anywhere in this loop leaves the Using block before Commit, so none of the
        ' placements are committed.
        Using trans As Transaction = New Transaction(doc)


            trans.Start("Размещение семейств")
            For Each info As ElemInfo In elementsInfo

                ' An element whose point count has no matching family stops the whole import.
                Dim countPoints As Integer = info.BasePointsCount

                If Not dictFamilySymbols.ContainsKey(countPoints) Then
                    Throw New ArgumentException(String.Format("Не найдено семейство Призма_{0}", countPoints))
                End If
                Dim fSymb As FamilySymbol = dictFamilySymbols(countPoints)
                Dim fInstAdapt As FamilyInstance = AdaptiveComponentInstanceUtils.CreateAdaptiveComponentInstance(doc,
                                                                                                                  fSymb)

                ' The placement points come back in adaptive order, and ib and it index into this
                ' list. A three-point element therefore needs a family with at least six placement
                ' points, and a four-point element needs eight.
                Dim referencePoints As List(Of ElementId) = AdaptiveComponentInstanceUtils.GetInstancePlacementPointElementRefIds(
                     fInstAdapt).ToList()

                For i = 0 To info.Points.Count - 1
                    Dim point As PointInfo = info.Points(i)

                    Dim ib As Short
                    Dim it As Short


                    ' Each file point drives two adaptive placement points: the bottom one (ib)
                    ' and the top one (it). For a four-point element the third file point goes to
                    ' 6/7 and the fourth to 4/5, so the points must be listed in that order around
                    ' the prism.
                    If info.Points.Count = 4 Then
                        If i = 0 Then
                            ib = 0
                            it = 1
                        End If
                        If i = 1 Then
                            ib = 2
                            it = 3
                        End If
                        If i = 2 Then
                            ib = 6
                            it = 7
                        End If
                        If i = 3 Then
                            ib = 4
                            it = 5
                        End If
                    End If
                    ' Any count other than four maps the first three file points to the pairs 0/1,
                    ' 2/3 and 4/5.
                    If info.Points.Count <> 4 Then
                        If i = 0 Then
                            ib = 0
                            it = 1
                        End If
                        If i = 1 Then
                            ib = 2
                            it = 3
                        End If
                        If i = 2 Then
                            ib = 4
                            it = 5
                        End If
                    End If

                    MovePointToXYZ(doc,
                                   referencePoints(ib),
                                   point.X,
                                   point.Y,
                                   point.ZelevationBottom
                                   )

                    MovePointToXYZ(doc,
                                    referencePoints(it),
                                    point.X,
                                    point.Y,
                                   point.ZelevationTop)

                Next

                ' The element name from the header line is stored in the instance's Comments
                ' parameter.
                Dim param As Parameter = fInstAdapt.Parameter(BuiltInParameter.ALL_MODEL_INSTANCE_COMMENTS)
                param.Set(info.ElementName)

                ' The material is only checked here, after the instance already exists inside the
                ' open transaction. It is assigned in the second transaction.
                If Not materialDict.ContainsKey(info.MaterialName) Then
                    Throw New ArgumentException(String.Format("Не найден материал {0}", info.MaterialName))
                End If
                For i = 0 To fSymbDict.Count - 1
                    ' The type is replaced by the one named ElementName & "_ZENMETRO" after the
                    ' points are set. If no such type exists, the instance keeps the prism type.
                    If fSymbDict(i).Name = info.ElementName & "_ZENMETRO" Then

                        fInstAdapt.ChangeTypeId(fSymbDict(i).Id)
                        Exit For

                    End If
                Next
                ' The bar advances by one per element and never goes past Maximum. Label1 is
                ' redrawn only when the percentage has risen more than 5 above the number Val
                ' reads from it. For example, with Maximum 200 and the label at "10 %", Value 32
                ' gives 16 − 10 = 6 > 5, so the label becomes "16 %".
                If dllForm1.ProgressBar1.Value + 1 <= dllForm1.ProgressBar1.Maximum Then
                    dllForm1.ProgressBar1.Value += 1
                    dllForm1.ProgressBar1.Refresh()


                    If (dllForm1.ProgressBar1.Value / dllForm1.ProgressBar1.Maximum) * 100 - Val(dllForm1.Label1.Text) > 5 Then
                        dllForm1.Label1.Text = Format(((dllForm1.ProgressBar1.Value / dllForm1.ProgressBar1.Maximum) * 100), "0") & " %"
                        dllForm1.Label3.Text = "Импортировано  элементов " + Format(dllForm1.ProgressBar1.Value, "0") + " из " + Format(dllForm1.ProgressBar1.Maximum, "0")
                        dllForm1.Label3.Refresh()
                        ' DoEvents lets the form repaint and handle input during the long loop.
                        System.Windows.Forms.Application.DoEvents()

                    End If
                End If
                ' When istatus is -1 the loop ends early, and the Commit below keeps the elements
                ' already placed.
                If istatus = -1 Then Exit For

            Next

            dllForm1.Label3.Text = "Импортировано  элементов " + Format(dllForm1.ProgressBar1.Maximum, "0") + " из " + Format(dllForm1.ProgressBar1.Maximum, "0")
            dllForm1.Label3.Refresh()
            dllForm1.Label1.Text = Format(100 _
                             , "0") & " %"
            dllForm1.Label1.Refresh()
            System.Windows.Forms.Application.DoEvents()


            trans.Commit()
        End Using


        Using trans As Transaction = New Transaction(doc)
            'Назаначение материалов

            trans.Start("Назаначение материала")
            ' Column 0 holds an element name and column 1 a material name, and a row missing
            ' either is skipped. For example, the row (СТ1, Бетон) finds instances of
            ' "СТ1_ZENMETRO" and sets that type's "Грунт" parameter to the Бетон material id.
            For i = 0 To dllForm1.dgv1.RowCount - 1
                If dllForm1.dgv1.Item(0, i).Value Is Nothing OrElse dllForm1.dgv1.Item(1, i).Value Is Nothing Then Continue For

                ' The match uses Contains, so a name can also match longer type names that end
                ' with the same text.
                Dim axlCollection As List(Of FamilyInstance) =
                  (New FilteredElementCollector(doc).OfClass(GetType(FamilyInstance)) _
                  .Cast(Of FamilyInstance).Where(Function(f) f.Name.Contains(dllForm1.dgv1.Item(0, i).Value.ToString & "_ZENMETRO"))).ToList()
                If axlCollection.Count > 0 Then
                    ' Only the first match is used, because "Грунт" is read from the type and
                    ' every instance of that type shares it. A material name missing from
                    ' materialDict throws KeyNotFoundException.
                    If axlCollection(0).Document.GetElement(axlCollection(0).GetTypeId).LookupParameter("Грунт") Is Nothing Then
                        MsgBox("Nothing")
                    Else
                        axlCollection(0).Document.GetElement(axlCollection(0).GetTypeId).LookupParameter("Грунт").Set(materialDict(dllForm1.dgv1.Item(1, i).Value.ToString))
                    End If

                End If
            Next
            trans.Commit()

        End Using

        ' Joining runs only when CheckBox2 is ticked, in its own transaction after the materials
        ' are committed.
        If dllForm1.CheckBox2.Checked = True Then


            dllForm1.ProgressBar1.Value = 1
            dllForm1.ProgressBar1.Refresh()


            dllForm1.Label3.Text = "Соединение  элементов"
            dllForm1.Label3.Refresh()

            dllForm1.Label1.Text = "0 %"
            dllForm1.Label1.Refresh()

            System.Windows.Forms.Application.DoEvents()

            dllForm1.Label1.Refresh()
            dllForm1.ProgressBar1.Refresh()
            dllForm1.Label3.Refresh()
            Using trans As Transaction = New Transaction(doc)
                dllForm1.ProgressBar1.Value = 1
                trans.Start("join")

                ' This pass needs only the name in column 0. Instances are joined only with others
                ' matched by the same row, never across rows.
                For i = 0 To dllForm1.dgv1.RowCount - 1
                    If dllForm1.dgv1.Item(0, i).Value Is Nothing Then Continue For
                    Dim axlCollection As List(Of FamilyInstance) =
                  (New FilteredElementCollector(doc).OfClass(GetType(FamilyInstance)) _
                  .Cast(Of FamilyInstance).Where(Function(f) f.Name.Contains(dllForm1.dgv1.Item(0, i).Value.ToString & "_ZENMETRO"))).ToList()
                    If axlCollection.Count >= 1 Then
                        For i_count = 0 To axlCollection.Count - 1

                            ' The bar advances once per instance, not once per pair.
                            If dllForm1.ProgressBar1.Value + 1 <= dllForm1.ProgressBar1.Maximum Then

                                dllForm1.ProgressBar1.Value += 1
                                dllForm1.ProgressBar1.Refresh()


                                If (dllForm1.ProgressBar1.Value / dllForm1.ProgressBar1.Maximum) * 100 - Val(dllForm1.Label1.Text) > 5 Then
                                    dllForm1.Label1.Text = Format(((dllForm1.ProgressBar1.Value / dllForm1.ProgressBar1.Maximum) * 100), "0") & " %"

                                    System.Windows.Forms.Application.DoEvents()

                                End If
                            End If
                            ' Starting j at i_count + 1 visits each unordered pair once, so 4
                            ' instances give 6 pairs.
                            Dim j_count As Integer = i_count + 1
                            For j = j_count To axlCollection.Count - 1

                                ' Already joined pairs are skipped, so running the command again
                                ' does not try to join a pair twice.
                                If Not JoinGeometryUtils.AreElementsJoined(doc, axlCollection(i_count), axlCollection(j)) Then
                                    JoinGeometryUtils.JoinGeometry(doc, axlCollection(i_count), axlCollection(j))

                                End If
                            Next

                        Next i_count



                    End If

                Next

                dllForm1.Label1.Text = Format((100), "0") & " %"
                dllForm1.Label1.Refresh()
                dllForm1.ProgressBar1.Refresh()
                System.Windows.Forms.Application.DoEvents()
                trans.Commit()
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Загрузка информации по семействам
    ''' </summary>
    ''' <param name="filePath"></param>
    ''' <returns></returns>
    Public Function LoadPoints(filePath As String) As List(Of ElemInfo)

        If Not File.Exists(filePath) Then

            Throw New Exception(String.Format("Не найден файл {0}", filePath))
        End If

        Dim elementsInfo As List(Of ElemInfo) = New List(Of ElemInfo)
        ' The file is a header "#Material;Name" followed by point lines "X;Y;ZBottom;ZTop" up to
        ' the next header or the end of the file. Lines before the first header are ignored.
        Dim allLines As String() = File.ReadAllLines(filePath)

        For i = 0 To allLines.Length - 1
            Dim textLine As String = allLines(i)


            'проверяем, что строка с новым элементом
            'то есть начинается с решетки, например:
            ' #Бетон;СТ1
            If textLine.StartsWith("#") Then

                ' Отрезаем решетку вначале строки
                textLine = textLine.Substring(1)

                Dim ei As ElemInfo = New ElemInfo()

                ' A header needs at least two fields, or parts(1) throws IndexOutOfRangeException.
                Dim parts() As String = textLine.Split(";"c)

                ei.MaterialName = parts(0)
                ei.ElementName = parts(1)

                ' The inner loop consumes the point lines. When it meets the next header it sets i
                ' to j − 1, so the outer Next lands on that header. For example, with headers at
                ' indexes 0 and 4, i becomes 3 and the next pass reads index 4.
                For j = i + 1 To allLines.Length - 1
                    Dim line2 As String = allLines(j)

                    'проверим, что строка не началась новая деталь
                    If line2.StartsWith("#") Then
                        i = j - 1
                        Exit For
                    End If

                    ' Every line between headers needs four fields. A blank line gives a
                    ' one-element array, and str2(1) throws.
                    Dim str2() As String = line2.Split(";"c)
                    Dim pi As PointInfo = New PointInfo()

                    ' j is the zero-based index, so the line number shown in an error is one less
                    ' than the line's position in the file.
                    pi.X = TryParse(str2(0), j)
                    pi.Y = TryParse(str2(1), j)
                    pi.ZelevationBottom = TryParse(str2(2), j)
                    pi.ZelevationTop = TryParse(str2(3), j)

                    ei.Points.Add(pi)
                Next

                elementsInfo.Add(ei)
            End If
        Next

        Return elementsInfo
    End Function

    ''' <summary>
    ''' Функция TryParse, а также обработка ошибок
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="lineNumber"></param>
    ''' <returns></returns>
    Private Function TryParse(s As String, lineNumber As Integer) As Double
        Dim x As Double = 0
        ' No culture is passed, so the decimal separator follows the current culture: "1.5" and
        ' "1,5" parse differently depending on the machine settings.
        If Not Double.TryParse(s, x) Then

            Throw New ArgumentException(String.Format("Не удалось распарсить текст {0} в строке {1}", s, lineNumber))
        End If
        Return x
    End Function
End Class
