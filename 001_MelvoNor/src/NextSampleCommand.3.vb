' Imports one reinforced concrete element from a sequential input stream into the open Revit
' project. Header fields give the mark, element type, base point, rotation angle and mirror flag,
' and CreateFamily1 builds the geometry in a family document opened from stempdir. That document
' is saved as "mark-number.rfa", loaded into the project, placed through CreateColumn and given
' volume parameters. A chain of coded records (skod/skod1 pairs) then drives the rebar helpers
' inside one transaction until "end", "next" or istatus = -1 is met. Afterwards the instance is
' mirrored and rotated when requested, write_arm_dop is called, the family document is closed and
' its file deleted; most values travel through shared fields such as ix, iy, iz, iy1, ib, id and
' skod1, set just before each helper call rather than passed as arguments, so the order of reads,
' assignments and calls matters.
Option Explicit On
Imports System
Imports System.Linq
Imports System.Collections.Generic
Imports System.IO

Imports Autodesk.Revit.Attributes
Imports Autodesk.Revit.DB
Imports Autodesk.Revit.DB.Structure
Imports Autodesk.Revit.DB.Events
Imports Autodesk.Revit.UI

Partial Public Class NextSampleCommand

    ''' <summary>
    ''' Control moves by GoTo between numbered labels: a header read, an optional family
    ''' replacement, the family build and placement, a record loop whose branch is chosen by skod1,
    ''' and a shared exit that commits the rebar transaction. Any read of skod equal to "end" or
    ''' "next", or istatus = -1, jumps straight to that commit and leaves skod holding that value
    ''' after return.
    ''' </summary>
    Private Sub MakeWork()

        ' m, i and x are reused across branches. m is in turn a spacing, a bar count, a pitch and
        ' an index over collected elements, and because these are Short every value assigned to
        ' them is rounded to a whole number.
        Dim m, i, i_zashita1, m_wk, x, idz, i_next As Short
        ' Angle in radians for bars placed around a circle; it starts at 0 on each call and grows
        ' by 2π/m per bar.
        Dim i_direction As Single
        ' Set once in the hook step, either to an existing hook type with a matching name or to a
        ' newly created one, and passed to the anchor helpers.
        Dim rebarHook As Autodesk.Revit.DB.Structure.RebarHookType
        ' doc - текущий проект
        Dim Name As String = stempdir & "torevit.rfa"


        ' app  - Active Application – это ссылка на Revit Application, которую вы можете использовать для открытия документов и так далее

        ' open the torevit.rfa family
        Dim project As Document
        ' The template family document that receives this element's geometry; it is saved under
        ' the mark name and closed at the end.
        project = app.OpenDocumentFile(Name)

        Dim transaction As Transaction
        ' Opened against the family document, not the project; it only wraps CreateFamily1.
        transaction = New Transaction(project, "RvtCmd_CrExtrusion")

        '-------------------- Импорт семейств m-1 начало ----------------
        Input(1, srsm)
        ' A leading "next" marker left from the previous element is skipped, so srsm receives the
        ' mark name itself.
        If srsm = "next" Then
            Input(1, srsm)
        End If

        ' проверка новой марки
        If srsm1 = "" Then
            ' srsm1 remembers the mark of the previous element. An empty value means this is the
            ' first element, so copying the mark here makes the comparison below take the
            ' increment branch instead of the reset branch.
            srsm1 = srsm
        End If

        ' stip selects the later branches: "fund", "lenta" and "wall" are tested explicitly, and
        ' any other value follows the pile-cap parameter path.
        Input(1, stip)
        Input(1, ixbt) 'x низа этажа
        Input(1, iybt) 'y низа этажа
        Dim s_nug As String
        Input(1, s_nug)
        ' Val returns 0 for a non-numeric field, and a 0 angle skips the rotation step at the end.
        nug = Val(s_nug)

        ' при выравнивании по оси фундамента запрашиваем тип зеркалирования
        s_zerkalo = ""
        If stip = "fund" Then
            ' For other element types s_zerkalo stays empty, so mirroring is skipped.
            Input(1, s_zerkalo)
        End If

        Dim ipozew As Short
        ' A negative ipozew skips every rebar record and goes straight to committing the placed
        ' instance.
        Input(1, ipozew)

        ' нумерация ведется отдельно для каждого типа фундамента
        If srsm1 <> srsm Then
            ' Numbering restarts at 1 for each new mark, and the progress bar advances once per
            ' mark, not once per element. For marks A, A, B the families become A-1, A-2 and B-1.
            dllForm.ProgressBar1.Value = dllForm.ProgressBar1.Value + 1
            imarka = 1
            srsm1 = srsm
        Else
            imarka = imarka + 1
        End If

        dllForm.ProgressBar1.Refresh()
        ' Progress is shown as a whole percentage; for example, Value 3 of Maximum 12 gives "25%".
        dllForm.Label1.Text = Format(dllForm.ProgressBar1.Value / dllForm.ProgressBar1.Maximum * 100, "0") & "%"
        dllForm.Label1.Refresh()
        dllForm.Label2.Text = "Импорт : " & srsm
        dllForm.Label2.Refresh()

        ' создаем экземпляр семейства

        Dim collector As FilteredElementCollector = New FilteredElementCollector(doc) ' doc - текущий проект
        Dim symbols As New List(Of Element)
        collector.OfClass(GetType(FamilySymbol)).OfCategory(BuiltInCategory.OST_StructuralFoundation)
        ' level_count counts the foundation family types in the project; ToElements below returns
        ' the same set, so this count bounds the index.
        level_count = collector.OfClass(GetType(FamilySymbol)).OfCategory(BuiltInCategory.OST_StructuralFoundation).Count

        ' есть ли уже такое семейство ?
        If level_count >= 1 Then
            Dim transaction1 As New Transaction(doc, "RvtCmd_CrExtrusion")
            symbols = collector.OfClass(GetType(FamilySymbol)).OfCategory(BuiltInCategory.OST_StructuralFoundation).ToElements
            For m = 0 To level_count - 1
                ' Family types are named mark, hyphen, number; for example, srsm "F1" with imarka
                ' 2 gives "F1-2".
                If symbols(m).Name = srsm & "-" & Format(imarka, "0") Then
                    'удаляем данное семейство в текущем проекте
                    id = MsgBox("В текущем проекте уже есть семейство " & srsm & "-" & Format(imarka, "0") & ". Семейство будет заменено на новое. Продолжить ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Импорт из ZENMETRO")
                    ' 7 is MsgBoxResult.No. The import stops, skod is set to "end", and nothing is
                    ' created for this element.
                    If id = 7 Then
                        MsgBox("Процесс импорта остановлен.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Revit: импорт из ZENMETRO")
                        skod = "end"
                        Exit Sub
                    End If
                    Dim familySymbol As FamilySymbol = TryCast(symbols(m), FamilySymbol)
                    transaction1.Start()
                    ' The whole family is deleted, not only the type, so instances already placed
                    ' from it disappear before the new family with the same name is loaded.
                    doc.Delete(familySymbol.Family.Id)
                    transaction1.Commit()
                End If
            Next m
        End If

        ' The volume accumulators are zeroed before CreateFamily1. Whatever they hold afterwards
        ' is written into the instance parameters, so a volume not set for this element is written
        ' as 0.
        vb_f = 0
        vb_podg = 0
        vb_podb = 0
        vb_sv = 0
        vb_podl = 0

        '-------------------- Импорт полки m начало ----------------

        transaction.Start()
        ' Geometry is built in the family document under its own transaction; the project itself
        ' is not yet modified.
        CreateFamily1(project)
        transaction.Commit()


        ' удаляем существующее семейство 
        On Error GoTo 9
        ' Any error here, such as a missing file, jumps to the handler at the end, whose Resume
        ' Next continues with the following statement. The statement after this one restores
        ' normal error handling.
        File.Delete(stempdir & srsm & "-" & Format(imarka, "0") & ".rfa")
        On Error GoTo 0

        'сохраняем в файл 
        Dim s As String = stempdir & srsm & "-" & Format(imarka, "0") & ".rfa"
        ' Saving under the mark-number file name gives the loaded family that name, which the
        ' later type and instance name checks rely on. LoadFamily then brings the family into doc.
        project.SaveAs(s)
        project.LoadFamily(doc)


        Dim transaction_revit As Transaction
        ' One transaction covers the instance and every rebar element. It is committed at the
        ' common exit, including the early exits on "end" or "next".
        transaction_revit = New Transaction(doc, "RvtCmd_InsertFamily")
        transaction_revit.Start()
        '-------------------- Импорт данных о ростверке начало ----------------
        Dim newInstance1 As FamilyInstance ' Create orientation column with location
        ' CreateColumn receives only doc; newInstance1 is the host passed to every rebar helper
        ' below.
        newInstance1 = CreateColumn(doc)


        Dim actualParameter As Parameter
        actualParameter = Nothing
        ' Each parameter is set only if the family defines it, because LookupParameter returns
        ' Nothing otherwise.
        actualParameter = newInstance1.LookupParameter("Подливка, м3")
        If Not (actualParameter Is Nothing) Then
            newInstance1.LookupParameter("Подливка, м3").Set(vb_podl)
        End If

        actualParameter = Nothing
        actualParameter = newInstance1.LookupParameter("Подготовка, м3")
        If Not (actualParameter Is Nothing) Then
            newInstance1.LookupParameter("Подготовка, м3").Set(vb_podg)
        End If

        ' для фундамента или ростверка - разные параметры
        If stip = "fund" Then
            actualParameter = Nothing
            actualParameter = newInstance1.LookupParameter("Фундамент, м3")
            If Not (actualParameter Is Nothing) Then
                newInstance1.LookupParameter("Фундамент, м3").Set(vb_f)
            End If
            actualParameter = Nothing
            actualParameter = newInstance1.LookupParameter("Подбетонка, м3")
            If Not (actualParameter Is Nothing) Then
                newInstance1.LookupParameter("Подбетонка, м3").Set(vb_podb)
            End If
        Else
            actualParameter = Nothing
            actualParameter = newInstance1.LookupParameter("Ростверк, м3")
            If Not (actualParameter Is Nothing) Then
                newInstance1.LookupParameter("Ростверк, м3").Set(vb_f)
            End If
            actualParameter = Nothing
            actualParameter = newInstance1.LookupParameter("Буронабивные сваи, м3")
            If Not (actualParameter Is Nothing) Then
                newInstance1.LookupParameter("Буронабивные сваи, м3").Set(vb_sv)
            End If
        End If

        If ipozew >= 0 Then


            'delev - расстояние от верха этажа до подошвы фундамента в мм.
            'костыль
            delev1 = 0
            ' Stays Nothing, so bars from CreateRebar3 receive no hook.
            Dim hostElement1 As Autodesk.Revit.DB.Structure.RebarHookType

            ' армирование полки
            hostElement1 = Nothing

            ' For stip "lenta" the branch below is empty, so control goes directly to the code-7
            ' step with the current skod1, and only single-bar, hook and anchor records are
            ' processed.
            Dim rebarInstance As Autodesk.Revit.DB.Structure.Rebar
            Dim rebarAnchor As Autodesk.Revit.DB.Structure.Rebar
            '-------------------- Импорт арматуры m начало ----------------
            If stip = "lenta" Then
            Else

                ' армирование
                If skod = "arm" And skod1 = "100" Then
59:
                    ' A "100" record. id picks the bar type through rebarcheck and is also the
                    ' drop between the two layers, m is the spacing, il and ib set the span and
                    ' edge offset, and ix1, iy2 and iz1 give the centre.
                    Input(1, id)
                    Input(1, m)
                    Input(1, il)
                    Input(1, ix1)
                    Input(1, iy2)
                    Input(1, iz1)
                    Input(1, ib)
                    ' delev shifts every level read from the stream; it is not changed in this
                    ' method.
                    iz1 = iz1 + delev


                    ' два продольных стержня
                    If dllForm.CheckBox1.Checked = True Then


                        ' Central bar along x at y = iy2, reusing iy1 as the end x; for example,
                        ' ix1 1000, il 2000 and ib 100 give ix 50 and iy1 1950. skod1 is switched
                        ' to "2" or "1" before each call, and the second bar, which runs along y,
                        ' sits id lower.
                        ix = ix1 - (il / 2) + (ib / 2)
                        iy1 = ix1 + (il / 2) - (ib / 2)
                        iy = iy2
                        iz = iz1
                        skod1 = "2"
                        rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck(id), hostElement1)

                        ix = ix1
                        iy = iy2 - (il / 2) + (ib / 2)
                        iy1 = iy2 + (il / 2) - (ib / 2)
                        iz = iz1 - id
                        skod1 = "1"
                        rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck(id), hostElement1)

                        Dim zamerx As Integer
                        ' Half the span less half the offset, the radius of the circle that the
                        ' bar ends follow; il 2000 and ib 100 give 950.
                        zamerx = il / 2 - ib / 2

                        ' Places pairs of bars at ±i from the centre in both directions. Each bar
                        ' is shortened at both ends by m_wk = zamerx - sqrt(zamerx² - i²), so its
                        ' ends lie on that circle. With zamerx 950 and i 570 the root is 760, m_wk
                        ' is 190, and the x bar runs from ix1 - 710 to ix1 + 710.
                        For i = m To CShort(zamerx) Step m

                            m_wk = System.Math.Sqrt(System.Math.Pow(zamerx, 2) - System.Math.Pow(i, 2))
                            m_wk = zamerx - m_wk
                            ix = ix1 - (il / 2) + (ib + m_wk)
                            iy1 = ix1 + (il / 2) - (ib + m_wk)
                            iy = iy2 - i


                            ' Stops once the remaining chord is shorter than two spacings.
                            If iy1 - ix < 2 * m Then Exit For

                            iz = iz1
                            skod1 = "2"
                            rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck(id), hostElement1)
                            ' The same x extent, mirrored to the other side of the centre line.
                            iy = iy2 + i
                            rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck(id), hostElement1)

                            ' Bars along y at ±i in x, one diameter lower than the x layer.
                            ix = ix1 - i
                            iy = iy2 - (il / 2) + (ib + m_wk)
                            iy1 = iy2 + (il / 2) - (ib + m_wk)
                            iz = iz1 - id
                            skod1 = "1"
                            rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck(id), hostElement1)
                            ix = ix1 + i
                            rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck(id), hostElement1)
                        Next i
                    End If
                    ' Another "100" record repeats the circular layout; any other code continues
                    ' below with skod still "arm".
                    Input(1, skod)
                    If skod = "end" Or istatus = -1 Or skod = "next" Then GoTo 1000
                    Input(1, skod1)
                    If skod1 = "100" Then GoTo 59
                End If

                ' A "600" record skips the two-layer loop and goes to the ring-column step.
                If skod = "arm" And skod1 = "600" Then
                    GoTo 455
                End If
                ' Makes two passes, each reading a longitudinal record followed by a transverse
                ' one. On the first pass a code already held is reused when skod is "arm". On the
                ' second pass a new code is read, and anything but "3" (or "2" for foundations)
                ' leaves the loop with that code still pending.
                For i = 1 To 2
                    If skod <> "arm" And i = 1 Then
                        Input(1, skod)
                        If skod = "end" Or istatus = -1 Or skod = "next" Then GoTo 1000
                        Input(1, skod1)
                    End If

                    If i = 2 Then
                        Input(1, skod)
                        If skod = "end" Or istatus = -1 Or skod = "next" Then GoTo 1000
                        Input(1, skod1)
                    End If

                    If i = 2 And skod1 <> "3" And stip <> "fund" Then GoTo 454
                    If i = 2 And skod1 <> "2" And stip = "fund" Then GoTo 454

                    Input(1, id)
                    Input(1, m)
                    Input(1, il)
                    Input(1, ix)
                    Input(1, iy)
                    Input(1, iz)
                    Input(1, iy1)
                    Input(1, ib)
                    iz = iz + delev

                    If dllForm.CheckBox1.Checked = True Then

                        rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck(id), hostElement1)
                        ' SetLayoutAsFixedNumber takes the count, the array length, bars on the
                        ' normal side, include first and include last. Here m bars are spread over
                        ' ib, which _foot_to_mm converts into the API's internal length units.
                        rebarInstance.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), ib / _foot_to_mm, True, True, True)
                    End If

                    ' поперечные стержни
30:                 Input(1, skod)
                    If skod = "end" Or istatus = -1 Or skod = "next" Then GoTo 1000
                    Input(1, skod1)
                    Input(1, id)
                    Input(1, m)
                    Input(1, il)
                    Input(1, ix)
                    Input(1, iy)
                    Input(1, iz)
                    Input(1, iy1)
                    Input(1, ib)
                    iz = iz + delev
                    ' izh records a level one diameter plus 50 above this transverse layer, used
                    ' later for the upper anchor; for example, iz 300 and id 12 give 362.
                    izh = iz + id + 50

                    If dllForm.CheckBox1.Checked = True Then

                        rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck(id), hostElement1)
                        rebarInstance.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), ib / _foot_to_mm, True, True, True)
                    End If
                Next i
                ' Leaves with the last code read, which the dispatch after this block examines.
                GoTo 454
455:


                If skod = "arm" And skod1 = "600" Then
                    Input(1, id)
                    ' i_next keeps the longitudinal bar diameter, because id is reused for the
                    ' ring bar below.
                    i_next = id

                    Input(1, m)
                    Input(1, il)
                    Input(1, ib)
                    Input(1, i_zashita1)
                    Input(1, ix1)
                    Input(1, iy2)
                    Input(1, iz)
                    Input(1, iy1)
                    iz = iz + delev
                    iy1 = iy1 + delev

                    ' Places m bars evenly around a circle of radius ib/2 - i_zashita1 about (ix1,
                    ' iy2). For example, ib 600, i_zashita1 50 and m 8 give radius 250 with a 45°
                    ' step.
                    For i = 1 To m
                        ix = ix1 + (ib / 2 - i_zashita1) * Math.Cos(i_direction)
                        iy = iy2 + (ib / 2 - i_zashita1) * Math.Sin(i_direction)
                        i_direction = i_direction + (2 * Math.PI) / m

                        If dllForm.CheckBox1.Checked = True Then
                            rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck(id), hostElement1)

                        End If
                    Next i

                    ' Sets the default ring diameter from the longitudinal one: up to 22 gives 6,
                    ' up to 32 gives 8, and above that gives 10. For example, 25 gives 8.
                    If i_next <= 22 Then
                        id = 6
                    ElseIf i_next <= 32 Then
                        id = 8
                    Else
                        id = 10
                    End If

436:                Input(1, m)
                    ' The value read can raise the ring diameter but never lower it; for example,
                    ' default 8 with 10 read gives 10.
                    If m > id Then id = m

                    ' This m is the ring pitch; a value of 0 creates no rings.
                    Input(1, m)


                    ' Ring outline size: ib 600, cover 50, i_next 25 and id 8 give 533, so the
                    ' corner sits 266.5 from the centre in both x and y.
                    il = ib - i_zashita1 * 2 + i_next + id
                    ix = ix1 - il / 2
                    iy = iy2 - il / 2

                    If dllForm.CheckBox1.Checked = True Then
                        If m <> 0 Then
                            ' Rings start at iz + 50 over a length of iy1 - iz - 100, so they stop
                            ' 50 below iy1. For example, iz 0 and iy1 3000 give 2900, running from
                            ' 50 to 2950.
                            rebarInstance = CreateRebar5(doc, newInstance1, rebarchecks_(id), rShape1, (iy1 - iz - 100) / _foot_to_mm, m / _foot_to_mm, il, ix, iy, iz + 50)
                        End If
                    End If

                End If

454:
                ' Dispatches on the pending code: "5" and "6" enter the vertical-bar and stirrup
                ' loop, codes above 6 go to the code-7 step, and anything else causes a new code
                ' to be read first.
                If skod1 = "5" Or skod1 = "6" Then GoTo 34

                If Val(skod1) > 6 Then GoTo 888
                ' m_wk tracks the largest diameter seen in codes 5 and 6; it is reset only on this
                ' path.
                m_wk = 0
568:            Input(1, skod)
                If skod = "end" Or istatus = -1 Or skod = "next" Then GoTo 1000
                Input(1, skod1)

34:             If skod1 = "6" Then GoTo 345
                If skod1 <> "5" Then GoTo 888

                ' продольные вертикальные арматура
                Input(1, id)
                ' The largest diameter found here also sizes the hook that is looked up or created
                ' after these records.
                If m_wk < id Then m_wk = id
                Input(1, m)
                Input(1, il)
                Input(1, ix)
                Input(1, iy)
                Input(1, iz)
                Input(1, iy1)
                Input(1, ib)
                Input(1, i_zashita1)
                iz = iz + delev
                iy1 = iy1 + delev


                If dllForm.CheckBox1.Checked = True Then

                    rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck(id), hostElement1)
                    ' i_zashita1 acts as a flag here. A value of 1 lays out m bars; 0 with m of 4
                    ' or more lays out m - 2 (for example, 6 becomes 4); other cases keep the
                    ' helper's own layout.
                    If i_zashita1 = 1 Then
                        rebarInstance.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), ib / _foot_to_mm, True, True, True)
                    End If
                    If i_zashita1 = 0 And m >= 4 Then
                        rebarInstance.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m - 2), ib / _foot_to_mm, True, True, True)
                    End If
                End If


                ' The opposite face differs only in iy; all other values carry over from the
                ' record above.
                Input(1, iy)

                If dllForm.CheckBox1.Checked = True Then
                    rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck(id), hostElement1)
                    If i_zashita1 = 1 Then
                        rebarInstance.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), ib / _foot_to_mm, True, True, True)
                    End If
                    If i_zashita1 = 0 And m >= 4 Then
                        rebarInstance.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m - 2), ib / _foot_to_mm, True, True, True)
                    End If
                End If

                ' для стен - продолжение определения
                If stip = "wall" Then

                    ' This code pair is replaced by the read after this block; the record that
                    ' follows places its bars from the rebarcheck_ table.
                    Input(1, skod)
                    Input(1, skod1)
                    Input(1, id)
                    Input(1, m)
                    Input(1, il)
                    Input(1, ix)
                    Input(1, iy)
                    Input(1, iz)
                    Input(1, iy1)
                    Input(1, ib)
                    Input(1, i_zashita1)
                    iz = iz + delev
                    iy1 = iy1 + delev

                    If dllForm.CheckBox1.Checked = True Then

                        rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck_(id), hostElement1)
                        rebarInstance.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), ib / _foot_to_mm, True, True, True)
                    End If
                    Input(1, iy)
                    If dllForm.CheckBox1.Checked = True Then

                        rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck_(id), hostElement1)
                        rebarInstance.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), ib / _foot_to_mm, True, True, True)
                    End If

                End If

                Input(1, skod)
                If skod = "end" Or istatus = -1 Or skod = "next" Then GoTo 1000
                Input(1, skod1)
                ' Another "5" repeats this block, "6" falls through to the stirrups, and anything
                ' else goes to the code-7 step.
                If skod1 = "5" Then GoTo 34
                If skod1 <> "6" Then GoTo 888

                ' хомуты замкнутые для колонн
345:            Input(1, id)
                ' определяется максимальный диаметр арматуры для колец
                If m_wk < id Then m_wk = id
                Input(1, m)
                Input(1, il)
                Input(1, ix)
                Input(1, iy)
                Input(1, iz)
                Input(1, iy1)
                Input(1, ib)
                Input(1, i_zashita1)
                iz = iz + delev
                iy1 = iy1 + delev

                If dllForm.CheckBox1.Checked = True Then

                    rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck(id), hostElement1)
                    If i_zashita1 = 1 Then
                        rebarInstance.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), ib / _foot_to_mm, True, True, True)
                    End If
                    If i_zashita1 = 0 And m >= 4 Then
                        rebarInstance.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m - 2), ib / _foot_to_mm, True, True, True)
                    End If
                End If

                ' The second stirrup set differs only in ix.
                Input(1, ix)
                If dllForm.CheckBox1.Checked = True Then
                    rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck(id), hostElement1)
                    If i_zashita1 = 1 Then
                        rebarInstance.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), ib / _foot_to_mm, True, True, True)
                    End If
                    If i_zashita1 = 0 And m >= 4 Then
                        rebarInstance.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m - 2), ib / _foot_to_mm, True, True, True)
                    End If
                End If

                ' для стен - продолжение определения
                If stip = "wall" Then

                    Input(1, skod)
                    Input(1, skod1)
                    Input(1, id)
                    Input(1, m)
                    Input(1, il)
                    Input(1, ix)
                    Input(1, iy)
                    Input(1, iz)
                    Input(1, iy1)
                    Input(1, ib)
                    Input(1, i_zashita1)
                    iz = iz + delev
                    iy1 = iy1 + delev

                    If dllForm.CheckBox1.Checked = True Then

                        rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck_(id), hostElement1)
                        rebarInstance.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), ib / _foot_to_mm, True, True, True)

                    End If
                    Input(1, ix)

                    If dllForm.CheckBox1.Checked = True Then
                        rebarInstance = CreateRebar3(doc, newInstance1, rebarcheck_(id), hostElement1)
                        rebarInstance.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), ib / _foot_to_mm, True, True, True)
                    End If


                End If

                Input(1, skod)
                If skod = "end" Or istatus = -1 Or skod = "next" Then GoTo 1000
                Input(1, skod1)
                If skod1 = "5" Then GoTo 34
                ' Any code other than "5" or "6" leaves the block and reaches the code-7 step.
                If skod1 = "6" Then GoTo 345
            End If

888:
            ' A "7" record places one bar from the rebarchecks table. An optional "77" record
            ' after it adds a set through CreateRebar5, and consecutive "7" records repeat this
            ' step.
            If skod1 = "7" Then
                Input(1, id)
                Input(1, ix)
                Input(1, iy)
                Input(1, iz)
                Input(1, iy1)
                iz = iz + delev
                iy1 = iy1 + delev

                If dllForm.CheckBox1.Checked = True Then
                    rebarInstance = CreateRebar3(doc, newInstance1, rebarchecks(id), hostElement1)
                End If

                Input(1, skod)
                If skod = "end" Or istatus = -1 Or skod = "next" Then GoTo 1000
                Input(1, skod1)
                If skod1 = "77" Then
                    Input(1, id)
                    Input(1, m)
                    Input(1, il)
                    Input(1, ix)
                    Input(1, iy)
                    Input(1, idz)

                    ' Requires both CheckBox2 and CheckBox1; a zero pitch m creates nothing.
                    If dllForm.CheckBox2.Checked And dllForm.CheckBox1.Checked Then
                        If m <> 0 Then
                            ' The height is also reduced by idz; for example, iz 0, iy1 3000 and
                            ' idz 200 give 2700.
                            rebarInstance = CreateRebar5(doc, newInstance1, rebarchecks_(id), rShape1, (iy1 - iz - idz - 100) / _foot_to_mm, m / _foot_to_mm, il, ix, iy, iz + 50)
                        End If
                    End If

                    Input(1, skod)
                    If skod = "end" Or istatus = -1 Or skod = "next" Then GoTo 1000
                    Input(1, skod1)
                End If
                If skod1 = "7" Then GoTo 888
            End If

            ' тип крюка для хомутов
999:
            Dim collector_hook As FilteredElementCollector = New FilteredElementCollector(doc)
            Dim hooks As New List(Of Element)
            ' Reached once per element. The hook name embeds Str(m_wk), which puts a leading space
            ' before a positive number, so m_wk 12 leaves two spaces before "12" in the name.
            level_count = collector_hook.OfClass(GetType(RebarHookType)).Count
            hooks = collector_hook.OfClass(GetType(RebarHookType)).ToElements
            If level_count >= 1 Then
                For i_count = 0 To level_count - 1
                    If "ZENMETRO - охват стержня диаметром " & Str(m_wk) & "мм" = hooks(i_count).Name Then
                        rebarHook = hooks(i_count)
                        GoTo 2
                    End If
                Next i_count
            End If
            If dllForm.CheckBox1.Checked = True Then
                ' Creates a new hook with angle π and extension 2π·m_wk, about 75.4 mm for m_wk
                ' 12. It is named so that later elements with the same maximum diameter find and
                ' reuse it.
                rebarHook = RebarHookType.Create(doc, Math.PI, 2 * Math.PI * m_wk / _foot_to_mm)
                rebarHook.Name = "ZENMETRO - охват стержня диаметром " & Str(m_wk) & "мм"
            End If
2:
998:        ' развернутый анкер
            ' Anchor loop: each pass handles one record, then reads the next code and returns
            ' here, so codes outside 8 to 13 are read past without creating anything.
            If skod1 = "8" Then
                Input(1, id)
                Input(1, x)
                Input(1, iz1)
                Input(1, ix)
                Input(1, iy)
                Input(1, ix1)
                Input(1, iy1)
                Input(1, ix2)
                Input(1, iy2)
                Input(1, ix3)
                Input(1, iy3)
                Input(1, iz)
                iz = iz + delev - delev1
                iz1 = iz1 + delev - delev1

                If dllForm.CheckBox1.Checked = True Then
                    ' Counts anchor positions from iz1 to iz at pitch x. The quotient is rounded
                    ' into Short m; if m·x falls short of the span, two are added, otherwise one.
                    ' For example, span 800 with x 150 gives 5 and 750 < 799, so 7; with x 200 it
                    ' gives 4, then 5.
                    m = (iz - iz1) / x
                    If m * x < iz - iz1 - 1 Then
                        m = m + 2
                    Else
                        m = m + 1
                    End If

                    rebarAnchor = CreateRebar8(doc, newInstance1, rebarcheck_(id), rebarHook)
                    If iz > iz1 And iz - iz1 > x Then
                        ' The set is spread over iz - iz1 only when that span exceeds one pitch;
                        ' otherwise a single anchor remains.
                        rebarAnchor.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), (iz - iz1) / _foot_to_mm, False, True, True)
                    End If

                    ' The second anchor is placed at izh, the level saved from the transverse
                    ' record.
                    iz = izh

                    rebarAnchor = CreateRebar8(doc, newInstance1, rebarcheck_(id), rebarHook)
                End If
            End If

            If skod1 = "9" Or skod1 = "10" Or skod1 = "11" Or skod1 = "12" Then

                Input(1, id)
                Input(1, x)
                Input(1, iz1)
                Input(1, ix)
                Input(1, iy)
                Input(1, ix1)
                Input(1, iy1)
                Input(1, ix2)
                Input(1, iy2)
                Input(1, iz)

                iz = iz + delev - delev1
                iz1 = iz1 + delev - delev1


                If dllForm.CheckBox1.Checked = True Then
                    m = (iz - iz1) / x
                    If m * x < iz - iz1 - 1 Then
                        m = m + 2
                    Else
                        m = m + 1
                    End If


                    ' Codes 9 to 12 share CreateRebar9 and read one coordinate pair fewer than
                    ' code 8.
                    rebarAnchor = CreateRebar9(doc, newInstance1, rebarcheck_(id), rebarHook)
                    If iz > iz1 And iz - iz1 > x Then
                        rebarAnchor.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), (iz - iz1) / _foot_to_mm, False, True, True)
                    End If


                    ' Unlike codes 8 and 13, this upper anchor is also lowered by delev1.
                    iz = izh - delev1

                    rebarAnchor = CreateRebar9(doc, newInstance1, rebarcheck_(id), rebarHook)
                End If

            End If


            If skod1 = "13" Then

                Input(1, id)
                Input(1, x)
                Input(1, iz1)
                Input(1, ix)
                Input(1, iy)
                Input(1, ix1)
                Input(1, iy1)
                Input(1, iz)

                iz = iz + delev - delev1
                iz1 = iz1 + delev - delev1


                If dllForm.CheckBox1.Checked = True Then
                    m = (iz - iz1) / x
                    If m * x < iz - iz1 - 1 Then
                        m = m + 2
                    Else
                        m = m + 1
                    End If

                    ' Code 13 reads one extra coordinate pair and uses CreateRebar13.
                    rebarAnchor = CreateRebar13(doc, newInstance1, rebarcheck_(id), rebarHook)
                    If iz > iz1 And iz - iz1 > x Then
                        rebarAnchor.GetShapeDrivenAccessor().SetLayoutAsFixedNumber(CInt(m), (iz - iz1) / _foot_to_mm, False, True, True)
                    End If


                    iz = izh

                    rebarAnchor = CreateRebar13(doc, newInstance1, rebarcheck_(id), rebarHook)
                End If
            End If
            ' Runs for every record that reaches this point, using the id last read, so each pass
            ' lowers the next anchors by that amount.
            delev1 = delev1 + id


            Input(1, skod)
            If skod = "end" Or istatus = -1 Or skod = "next" Then GoTo 1000
            Input(1, skod1)
            ' Returns past the hook lookup, so the hook is chosen only once per element.
            GoTo 998
        End If

        ' полка закончилась
1000:
        ' Commits everything placed since the instance was created; mirroring and rotation run in
        ' their own transactions afterwards.
        transaction_revit.Commit()

49:     ' зеркалирование
        ' Each instance whose type name matches the new family is mirrored: MirrorElement leaves a
        ' mirrored copy, and the original is then deleted. "X" mirrors in a plane with its normal
        ' along y, and "Y" in one with its normal along x, both passing through c_zerkalo.
        If s_zerkalo = "X" Or s_zerkalo = "Y" Then

            Dim collector_mirror As FilteredElementCollector = New FilteredElementCollector(doc) ' doc - текущий проект
            Dim symbols_mirror As New List(Of Element)
            collector_mirror.OfClass(GetType(FamilyInstance)).OfCategory(BuiltInCategory.OST_StructuralFoundation)
            level_count = collector_mirror.OfClass(GetType(FamilyInstance)).OfCategory(BuiltInCategory.OST_StructuralFoundation).Count
            ' есть уже такое семейство?
            If level_count >= 1 Then
                ' The list is taken before mirroring, so the copies created in the loop are not
                ' visited again.
                symbols_mirror = collector_mirror.OfClass(GetType(FamilyInstance)).OfCategory(BuiltInCategory.OST_StructuralFoundation).ToElements
                Dim transaction_mirror_rotation As New Transaction(doc, "RvtCmd_CrExtrusion")
                Dim startPoint As XYZ = New XYZ((ixbt / _foot_to_mm) + dxgipro, (iybt / _foot_to_mm) + dygipro, 0)
                Dim myline1 As Line = Line.CreateUnbound(startPoint, XYZ.BasisZ)
                For m = 0 To level_count - 1
                    If symbols_mirror(m).Name = srsm & "-" & Format(imarka, "0") Then
                        If s_zerkalo = "X" Then
                            ' зеркалирование
                            transaction_mirror_rotation.Start()
                            p_zerkalo = Plane.CreateByNormalAndOrigin(New XYZ(0, 1, 0), c_zerkalo)
                            ElementTransformUtils.MirrorElement(doc, symbols_mirror(m).Id, p_zerkalo)
                            transaction_mirror_rotation.Commit()
                            Dim transaction_mirror_fam1 As Transaction
                            transaction_mirror_fam1 = New Transaction(doc, "RvtCmd_CrExtrusion")
                            transaction_mirror_fam1.Start()
                            doc.Delete(symbols_mirror(m).Id)
                            transaction_mirror_fam1.Commit()
                        End If
                        If s_zerkalo = "Y" Then
                            ' зеркалирование
                            transaction_mirror_rotation.Start()
                            p_zerkalo = Plane.CreateByNormalAndOrigin(New XYZ(1, 0, 0), c_zerkalo)
                            ElementTransformUtils.MirrorElement(doc, symbols_mirror(m).Id, p_zerkalo)
                            transaction_mirror_rotation.Commit()
                            Dim transaction_mirror_fam1 As Transaction
                            transaction_mirror_fam1 = New Transaction(doc, "RvtCmd_CrExtrusion")
                            transaction_mirror_fam1.Start()
                            doc.Delete(symbols_mirror(m).Id)
                            transaction_mirror_fam1.Commit()
                        End If
                    End If
                Next m
            End If
        End If

        ' поворот на угол nug
        If nug <> 0 Then

            ' Instances are collected anew, so the mirrored copies are found. Each matching one
            ' turns by -nug degrees about a vertical axis through (ixbt, iybt) in internal units
            ' plus dxgipro and dygipro; for example, nug 90 gives -π/2.
            Dim collector_rotate As FilteredElementCollector = New FilteredElementCollector(doc) ' doc - текущий проект
            Dim symbols_rotate As New List(Of Element)
            collector_rotate.OfClass(GetType(FamilyInstance)).OfCategory(BuiltInCategory.OST_StructuralFoundation)
            level_count = collector_rotate.OfClass(GetType(FamilyInstance)).OfCategory(BuiltInCategory.OST_StructuralFoundation).Count
            If level_count >= 1 Then
                symbols_rotate = collector_rotate.OfClass(GetType(FamilyInstance)).OfCategory(BuiltInCategory.OST_StructuralFoundation).ToElements
                Dim transaction_mirror_rotation As New Transaction(doc, "RvtCmd_CrExtrusion")
                Dim myline1 As Line
                Dim startPoint As XYZ = New XYZ((ixbt / _foot_to_mm) + dxgipro, (iybt / _foot_to_mm) + dygipro, 0)
                myline1 = Line.CreateUnbound(startPoint, XYZ.BasisZ)
                For m = 0 To level_count - 1
                    If symbols_rotate(m).Name = srsm & "-" & Format(imarka, "0") Then
                        transaction_mirror_rotation.Start()
                        ElementTransformUtils.RotateElement(doc, symbols_rotate(m).Id, myline1, -nug * Math.PI / 180)
                        transaction_mirror_rotation.Commit()
                    End If
                Next m

            End If

        End If

        '----------------- добавляем количество арматуры из доп-файла

        write_arm_dop()

        '-------------------- Импорт арматуры m конец ----------------

        project.Close()

        ' удаляем исходный файл
        File.Delete(s)

        ' Keeps normal flow from reaching the error handler below.
        Exit Sub
9:
        ' Handler for the file deletion: continues with the statement after the one that failed.
        Resume Next

    End Sub

End Class
