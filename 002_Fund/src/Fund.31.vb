' Estimates the construction cost of the currently selected foundation from its geometry in f and
' igemp, the borehole soil layers on the skvaj form and the price table ibaza2, then shows the
' total on _Label12_1. Control runs top to bottom: pit excavation by soil layer, foundation
' concrete, reinforcement and placement, subbase, soil cushion, soil removal or reuse with
' backfill, and dewatering. Each step adds to the base-price total h5, which is finally scaled by
' the inflation factor. The borehole grid's current row is moved during the lookup and restored at
' the end. When MenuItem09 is checked each step also appends a line to the report text stts, and
' every path reaches L2, which writes that text to sysrostvc.rrr in stempdir_.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class Fund
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments; its results are the label text and, when MenuItem09 is checked, the
    ''' report file.
    ''' </summary>
    Private Sub CalculateFoundationCost()
        Dim ii As Short
        Dim hc1 As Single
        Dim g As Single
        Dim vdo As Double
        Dim hgr As Single
        Dim Asl As Single
        Dim Vsl As Single
        Dim Vsl1 As Single
        Dim Vsl2 As Single
        Dim Hsl As Single
        Dim Hsl1 As Single
        Dim hsl2 As Double
        Dim h As Single
        Dim i As Single
        Dim sr As Single
        Dim b As Single
        Dim a As Single
        Dim ikrp As Single
        Dim iskv As Short
        Dim i1 As Short
        Dim hskv As Short
        Dim h5 As Double
        Dim hcsh As Double
        Dim stt As String
        Dim stts As String

        ' ioh stays zero so that ii = 1 / ioh can raise an error on purpose: the quotient is
        ' infinite and does not fit in a Short, so On Error sends control to L5.
        Dim ioh As Short = 0
        h5 = 0

        ' Without a selected foundation, or with f column 13 not positive, h5 stays 0 and the
        ' label shows a cost of 0.0.
        If _selectedIndex <= 0 Then GoTo L1

        If f(_selectedIndex, 13) <= 0 Then GoTo L1

        ' From here any runtime error, including the deliberate ones below, jumps to L5, which
        ' shows an error on the label and still writes the report.
        On Error GoTo L5

        ' stt is the line separator; the report text is built only while MenuItem09 is checked.
        If MenuItem09.Checked Then stts = ""
        If MenuItem09.Checked Then stt = vbCr

        If MenuItem09.Checked Then stts = "<< Расчет стоимости строительства фундамента >>" & stt & stt

        ' Two rows or fewer means no borehole rows are present, because the search loop below
        ' reads rows 1 to Rows - 2.
        If skvaj.BoreholeGrid.Rows <= CInt(2) Then
            If MenuItem09.Checked Then stts = stts & "Не заданы скважины" & stt & stt
            ii = 1 / ioh
        End If

        If skvaj.Text2.Text = CStr(0) Or skvaj.Text4.Text = CStr(0) Then
            If MenuItem09.Checked Then stts = stts & "Неверные исходные данные по геологии." & stt & stt
            ii = 1 / ioh
        End If

        If f(_selectedIndex, 36) <> 0 Then
            If MenuItem09.Checked Then stts = stts & "Фундаменту не присвоена скважина" & stt & stt
            ii = 1 / ioh
        End If

        'Номер текущей строки в таблице скважин
        hskv = skvaj.BoreholeGrid.Row
        'Номер столбца таблицы скважин
        skvaj.BoreholeGrid.Col = 0

        ' Finds the grid row whose column 0 matches this foundation's skv entry; if nothing
        ' matches, i1 leaves the loop as Rows - 1.
        For i1 = 1 To skvaj.BoreholeGrid.Rows - 2
            'Устанавливаем номер строки
            skvaj.BoreholeGrid.Row = i1
            If skv(_selectedIndex) = skvaj.BoreholeGrid.Text Then Exit For
        Next i1

        iskv = i1

        'Номер столбца таблицы скважин
        skvaj.BoreholeGrid.Col = 1
        ' Pit depth is column 1 of the matched row minus (Text1 + f38 - f3); for example 100.0 -
        ' (98.5 + 0.3 - 2.0) = 3.2 m.
        Asl = Val(skvaj.BoreholeGrid.Text) - (Val(skvaj.Text1.Text) + f(_selectedIndex, 38) - f(_selectedIndex, 3))

        'Коэф. уширения
        Hsl = 0
        ' Cushion heights f66 and f68 are in millimetres and only count when their flags f65 and
        ' f67 are positive; Hsl collects this extra depth below the foundation for the backfill
        ' and dewatering steps.
        If f(_selectedIndex, 65) > 0 Then Asl = Asl + f(_selectedIndex, 66) / 1000 : Hsl = Hsl + f(_selectedIndex, 66) / 1000
        If f(_selectedIndex, 67) > 0 Then Asl = Asl + f(_selectedIndex, 68) / 1000 : Hsl = Hsl + f(_selectedIndex, 68) / 1000

        'Прибавляем высоту бетона под-го
        Asl = Asl + f(_selectedIndex, 82)
        Hsl = Hsl + f(_selectedIndex, 82)

        'Если при этом есть бетон под-й
        If f(_selectedIndex, 82) = 0 Then
            ' The pit bottom is the footprint f13 by f14 widened by 1.6 m on each axis; for 2 by 3
            ' this gives a perimeter of 2 * (3.6 + 4.6) = 16.4 and an area hc1 of 16.56.
            hgr = 2 * (f(_selectedIndex, 13) + 1.6 + f(_selectedIndex, 14) + 1.6)
            'торец  гр подушки
            hc1 = (f(_selectedIndex, 13) + 1.6) * (f(_selectedIndex, 14) + 1.6)
        Else
            ' With a subbase, twice its overhang f84 (in millimetres) is also added to each side,
            ' so 300 adds 0.6 m.
            hgr = 2 * (f(_selectedIndex, 13) + 1.6 + f(_selectedIndex, 14) + 1.6 + f(_selectedIndex, 84) / 1000 * 2)
            'торец гр подушки
            hc1 = (f(_selectedIndex, 13) + 1.6 + f(_selectedIndex, 84) / 1000 * 2) * (f(_selectedIndex, 14) + 1.6 + f(_selectedIndex, 84) / 1000 * 2)
        End If

        'Если вводили грунтовую подушку
        If f(_selectedIndex, 82) > 0 Then
            hc1 = hc1 + f(_selectedIndex, 84) * 4 / 1000
        End If

        ' Defaults for the case where no pit is dug.
        ii = 1
        i1 = 1
        If Asl <= 0 Then
            If MenuItem09.Checked Then stts = stts & "Котлован не разрабатывается" & stt & stt
            Vsl1 = 0
            sr = 0
        Else

            If MenuItem09.Checked Then stts = stts + "Глубина котлована от устья скважины: " + Format(Asl, "0.0##") + "м" + stt
            If MenuItem09.Checked Then stts = stts + "Периметр нижнего основания котлована: " + Format(hgr, "0.0##") + "м" + stt
            If MenuItem09.Checked Then stts = stts + "Откосы под углом 45 градусов" + stt

            ikrp = 0
            ' lskv(iskv, 1) holds the layer count, lskv(iskv, ii + 1) the DetailGrid1 row of layer
            ' ii, and lskv(iskv, ii + 31) its thickness in millimetres.
            For ii = 1 To lskv(iskv, 1)

                'Номер строки таблицы скважин
                skvaj.DetailGrid1.Row = lskv(iskv, ii + 1)
                skvaj.DetailGrid1.Col = 1
                If MenuItem09.Checked Then stts = stts + "Разработка грунта " + skvaj.DetailGrid1.Text + stt
                skvaj.DetailGrid1.Col = 9
                If MenuItem09.Checked Then stts = stts + "Категория разработки грунта " + Str(ibaza1(Val(skvaj.DetailGrid1.Text), 1)) + stt

                ' The layer that reaches the pit bottom is clipped to the remaining depth, so the
                ' layers charged add up to exactly Asl.
                If ikrp + lskv(iskv, ii + 31) / 1000 >= Asl Then
                    Hsl1 = Asl - ikrp
                Else
                    Hsl1 = lskv(iskv, ii + 31) / 1000
                End If

                If MenuItem09.Checked Then stts = stts + "Толщина слоя hsl = " + Format(Hsl1, "0.0##") + "м" + stt
                ' The plan is treated as a square of side Sqrt(hc1) that widens by 1 m per metre
                ' of height for the 45 degree slopes, using the mid-depth of the layer. With side
                ' 4, Asl 2 and a first layer of 1.5: a = 4 + 4 - 0 - 1.5 = 6.5 and Vsl = 63.375;
                ' the remaining 0.5 m gives a = 4.5 and Vsl = 10.125.
                a = Math.Sqrt(hc1) + Asl * 2 - 2 * ikrp - Hsl1
                b = Math.Sqrt(hc1) + Asl * 2 - 2 * ikrp - Hsl1
                Vsl = a * b * Hsl1
                Vsl1 = Vsl1 + Vsl

                skvaj.DetailGrid1.Col = 4
                ' Column 4 is applied per cubic metre, and sr is later reported as the removed
                ' soil's weight in tonnes.
                sr = sr + Vsl * Val(skvaj.DetailGrid1.Text)

                skvaj.DetailGrid1.Col = 9
                'Стоимость разработки грунта
                If MenuItem09.Checked Then stts = stts + "Объем разработки Vsl = " + Format(Vsl, "0.0##") + "м3" + stt


                ' The layer's category comes from ibaza1 using the column 9 code; ibaza2 at that
                ' category gives the excavation price per 1000 m3.
                hsl2 = ibaza2(ibaza1(Val(skvaj.DetailGrid1.Text), 1)) / 1000 * Vsl
                h5 = h5 + hsl2

                If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) разработки Сsl = " + Format(hsl2, "0.0##") + "руб" + stt
                ikrp = Hsl1 + ikrp
                ' Stops once the pit depth is reached, so deeper layers are not charged.
                If ikrp >= Asl Then Exit For

            Next ii

            'Если мощность i-го слоя больше Asl,то уменьшаем Isl
            If lskv(iskv, ii + 31) / 1000 - Hsl1 = 0 = False Then i = Hsl1
            If lskv(iskv, ii + 31) / 1000 = Hsl1 Then ii = ii + 1
            i1 = ii
        End If

        If MenuItem09.Checked Then stts = stts & stt

        If MenuItem09.Checked Then stts = stts + "Материал фундамента и его устройство" + stt

        ' A negative first igemp value skips the whole foundation body block: no concrete,
        ' reinforcement or placement cost, and vdo stays 0.
        If igemp(_selectedIndex, 1) < 0 Then
            h = 0
        Else
            ' f89 = 0 selects a rectangular body of three stepped slabs; the thicknesses igemp 7,
            ' 8 and 9 and the insets igemp 1, 2, 4, 5, 10, 11, 13 and 14 are in millimetres. For a
            ' 3 by 2 base and igemp 7 = 500, the first slab is 3 * 2 * 0.5 = 3.0 m3.
            If f(_selectedIndex, 89) = 0 Then
                'Ширина фунд-та соответствующего шву бетонирования
                h = f(_selectedIndex, 14) * f(_selectedIndex, 13) * igemp(_selectedIndex, 7) / 1000
                'Толщина  последующих слоев
                h = h + (f(_selectedIndex, 14) - igemp(_selectedIndex, 1) / 1000 - igemp(_selectedIndex, 10) / 1000) * (f(_selectedIndex, 13) - igemp(_selectedIndex, 4) / 1000 - igemp(_selectedIndex, 13) / 1000) * igemp(_selectedIndex, 8) / 1000
                'Длина последующих слоев
                h = h + (f(_selectedIndex, 14) - igemp(_selectedIndex, 1) / 1000 - igemp(_selectedIndex, 10) / 1000 - igemp(_selectedIndex, 2) / 1000 - igemp(_selectedIndex, 11) / 1000) * (f(_selectedIndex, 13) - igemp(_selectedIndex, 4) / 1000 - igemp(_selectedIndex, 13) / 1000 - igemp(_selectedIndex, 5) / 1000 - igemp(_selectedIndex, 14) / 1000) * igemp(_selectedIndex, 9) / 1000

                ' The pillar section f19 by f20 in millimetres runs over the height f3 less the
                ' three slab thicknesses.
                g = f(_selectedIndex, 19) / 1000 * f(_selectedIndex, 20) / 1000 * (f(_selectedIndex, 3) - igemp(_selectedIndex, 7) / 1000 - igemp(_selectedIndex, 8) / 1000 - igemp(_selectedIndex, 9) / 1000)
            Else
                ' The round variant uses f14 as the diameter and pi taken as 3.1415.
                h = 3.1415 * f(_selectedIndex, 14) ^ 2 / 4 * igemp(_selectedIndex, 7) / 1000
                h = h + 3.1415 * (f(_selectedIndex, 14) - igemp(_selectedIndex, 1) / 1000 - igemp(_selectedIndex, 10) / 1000) ^ 2 / 4 * igemp(_selectedIndex, 8) / 1000
                h = h + 3.1415 * (f(_selectedIndex, 14) - igemp(_selectedIndex, 1) / 1000 - igemp(_selectedIndex, 10) / 1000 - igemp(_selectedIndex, 2) / 1000 - igemp(_selectedIndex, 11) / 1000) ^ 2 / 4 * igemp(_selectedIndex, 9) / 1000

                'Объем пилонов

                g = 3.1415 * ((f(_selectedIndex, 19) / 1000) ^ 2 / 4 * (f(_selectedIndex, 3) - igemp(_selectedIndex, 7) / 1000 - igemp(_selectedIndex, 8) / 1000 - igemp(_selectedIndex, 9) / 1000))
            End If

            ' Types 1 and 2 of f75 count two pillars.
            If f(_selectedIndex, 75) = 1 Or f(_selectedIndex, 75) = 2 Then g = 2 * g
            'Для треноги прибавляем объем
            If f(_selectedIndex, 75) = 3 Then g = 4 * g

            'Прибавляем объем включений
            h = h + g

            hsl2 = h

            ' vdo collects every placed volume (foundation, subbase and cushion), which is later
            ' subtracted from the backfill.
            vdo = hsl2

            If MenuItem09.Checked Then stts = stts + "Объем бетона фундамента: " + Format(hsl2, "0.0##") + "м3" + stt

            ' CShort rounds f129. A grade outside 1 to 16 leaves ii at 17. Concrete prices start at
            ' ibaza2(88) for grade 5 (B10), the first grade the menu shows, so grade 7 (B15) reads
            ' ibaza2(90), and ii = 17 reads ibaza2(100), which holds the B15 price.
            For ii = 1 To 16
                If CShort(f(_selectedIndex, 129)) = ii Then Exit For
            Next ii

            hsl2 = hsl2 * ibaza2(88 + ii - 5)

            If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) бетона фундамента: " + Format(hsl2, "0.0##") + "руб" + stt
            h5 = h5 + hsl2

            ' dsro_trans is zeroed before parmpod runs and is then read as the reinforcement
            ' weight in tonnes, priced at ibaza2(108).
            dsro_trans = 0
            parmpod()

            If MenuItem09.Checked Then stts = stts + "Вес арматуры: " + Format(dsro_trans, "0.0##") + "т" + stt
            hsl2 = dsro_trans * ibaza2(108)
            If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) арматуры: " + Format(hsl2, "0.0##") + "руб" + stt
            h5 = h5 + hsl2

            'Устройство ФУНДАМЕНТА
            If vdo <= 3 Then
                ' One rate, picked by the total volume, applies to the whole volume; 7.2 m3 falls
                ' in the 5 to 10 band and uses ibaza2(103) for all 7.2 m3.
                hsl2 = vdo * ibaza2(101)
            Else
                If vdo <= 5 Then
                    hsl2 = vdo * ibaza2(102)
                Else
                    If vdo <= 10 Then
                        hsl2 = vdo * ibaza2(103)
                    Else
                        If vdo <= 25 Then
                            hsl2 = vdo * ibaza2(104)
                        Else
                            hsl2 = vdo * ibaza2(105)
                        End If
                    End If
                End If
            End If
534:        h5 = h5 + hsl2
            If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) устройства фундамента: " + Format(hsl2, "0.0##") + "руб" + stt

        End If

546:    If f(_selectedIndex, 82) <= 0 Then
        Else

            If MenuItem09.Checked Then stts = stts & stt

            ' The subbase volume is its height f82 times the footprint widened by twice the
            ' overhang f84 (in millimetres) on each axis.
            If MenuItem09.Checked Then stts = stts + "Материал подбетонки" + stt

            'Объем бетона подбетонки
            hsl2 = f(_selectedIndex, 82) * (f(_selectedIndex, 84) * 2 / 1000 + f(_selectedIndex, 13)) * (f(_selectedIndex, 84) * 2 / 1000 + f(_selectedIndex, 14))

            'надо сохранить для нижеследующего расчета
            hcsh = vdo

            ' hcsh keeps vdo before the subbase is added, and the placement band below is picked
            ' from that value.
            vdo = vdo + hsl2
            If MenuItem09.Checked Then stts = stts + "Объем бетона подбетонки: " + Format(hsl2, "0.0##") + "м3" + stt

            ' ibaza2(109) stores the offset of the subbase concrete price within the concrete
            ' price block that starts at ibaza2(88).
            hsl2 = hsl2 * ibaza2(88 + ibaza2(109))
            If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) бетона подбетонки: " + Format(hsl2, "0.0##") + "руб" + stt
            h5 = h5 + hsl2

            'Устройство подбетонки
            If hcsh <= 3 Then
                hsl2 = hcsh * ibaza2(101)
            Else
                If hcsh <= 5 Then
                    hsl2 = hcsh * ibaza2(102)
                Else
                    If hcsh <= 10 Then
                        hsl2 = hcsh * ibaza2(103)
                    Else
                        If hcsh <= 25 Then
                            hsl2 = hcsh * ibaza2(104)
                        Else
                            hsl2 = hcsh * ibaza2(105)
                        End If
                    End If
                End If
            End If
5341:       h5 = h5 + hsl2
            If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) устройства подбетонки: " + Format(hsl2, "0.0##") + "руб" + stt
        End If

        'Грунтовая подушка
4395:   If f(_selectedIndex, 65) <= 0 Then
        Else

            ' Asl is reused here as the cushion height; the pit depth is no longer needed.
            If f(_selectedIndex, 65) > 0 Then Asl = f(_selectedIndex, 66) / 1000
            If f(_selectedIndex, 67) > 0 Then Asl = Asl + f(_selectedIndex, 68) / 1000

            If Asl > 0 Then

                ' The cushion is a square prism of side Sqrt(hc1) + height, for example (4 +
                ' 0.5)^2 * 0.5 = 10.125 m3.
                a = Math.Sqrt(hc1) + Asl
                b = Math.Sqrt(hc1) + Asl
                Vsl = a * b * Asl

                If MenuItem09.Checked Then stts = stts + "Высота грунтовой подушки: " + Format(Asl, "0.0##") + "м" + stt
                If MenuItem09.Checked Then stts = stts + "Объем материала подушки: " + Format(Vsl, "0.0##") + "м3" + stt

                vdo = vdo + Vsl

                hsl2 = Vsl * ibaza2(107)
                If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) материала подушки: " + Format(hsl2, "0.0##") + "руб" + stt
                h5 = h5 + hsl2

                ' Material is priced per m3 and placement per 1000 m3, the same scaling as for
                ' backfill below.
                hsl2 = Vsl * ibaza2(106) / 1000
                If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) устройства подушки: " + Format(hsl2, "0.0##") + "руб" + stt
                h5 = h5 + hsl2

                'Уплотнение грунтовой подушки
                If ibaza2(163) = 1 Then

                    ' ibaza2(163) = 1 enables compaction, priced at ibaza2(164) per 100 m3.
                    hsl2 = Vsl * ibaza2(164) / 100
                    If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) уплотнения подушки: " + Format(hsl2, "0.0##") + "руб" + stt
                    h5 = h5 + hsl2

                End If

            End If
        End If

4396:   If MenuItem09.Checked Then stts = stts & stt

        'Если ВЫВОЗ ГРУНТА
        If ibaza2(112) = 0 Then

            ' When ibaza2(112) is 0, all excavated soil Vsl1 is hauled away and the backfill is
            ' brought in.
            If MenuItem09.Checked Then stts = stts + "Объем вывозимого грунта: " + Format(Vsl1, "0.0##") + "м3" + stt
            If Vsl1 = 0 Then GoTo L0

            If MenuItem09.Checked Then stts = stts + "Вес вывозимого грунта: " + Format(sr, "0.0##") + "т" + stt
            ' A negative ibaza2(113) disables the haulage charge; otherwise it selects the rate in
            ' the block starting at ibaza2(84), applied per 100 t.
            If ibaza2(113) >= 0 Then
                hsl2 = sr * ibaza2(84 + ibaza2(113)) / 100
                If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) вывоза грунта: " + Format(hsl2, "0.0##") + "руб" + stt
                h5 = h5 + hsl2
            End If

            ' The backfill envelope is a square prism of side Sqrt(hc1) + f16 + Hsl and height f16
            ' + Hsl, less the placed volume vdo, and never below zero.
            a = Math.Sqrt(hc1) + f(_selectedIndex, 16) + Hsl
            b = Math.Sqrt(hc1) + f(_selectedIndex, 16) + Hsl
            Vsl = a * b * (f(_selectedIndex, 16) + Hsl) - vdo
            'Если вынуто больше по кот-ну -грунта
            'чем его должно быть,то объем обр засыпки =0
            If Vsl <= 0 Then Vsl = 0

            If MenuItem09.Checked Then stts = stts + "Объем обратной засыпки: " + Format(Vsl, "0.0##") + "м3" + stt

            If Vsl = 0 Then GoTo L0

            'Стоимость материала обр.засыпки
            'Если ОБР-ЗАСЫПКА
            hsl2 = Vsl * ibaza2(107)
            If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) материала обратной засыпки: " + Format(hsl2, "0.0##") + "руб" + stt
            h5 = h5 + hsl2

            hsl2 = Vsl * ibaza2(106) / 1000
            If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) устройства обратной засыпки: " + Format(hsl2, "0.0##") + "руб" + stt
            h5 = h5 + hsl2

            'Привозка грунта на обратную засыпку
            If ibaza2(165) >= 0 Then
                ' The brought-in fill is weighed at 2 t per m3.
                If MenuItem09.Checked Then stts = stts + "Вес ввозимого грунта засыпки: " + Format(Vsl * 2, "0.0##") + "т" + stt
                hsl2 = Vsl * 2 * ibaza2(84 + ibaza2(165)) / 100
                If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) привозки грунта: " + Format(hsl2, "0.0##") + "руб" + stt
                h5 = h5 + hsl2
            End If

            'Уплотнение грунтовой подушки
            If ibaza2(163) = 1 Then

                hsl2 = Vsl * ibaza2(164) / 100
                If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) уплотнения обратной засыпки: " + Format(hsl2, "0.0##") + "руб" + stt
                h5 = h5 + hsl2

            End If

        Else

            'Если ОТСЫПКА

            a = Math.Sqrt(hc1) + f(_selectedIndex, 16) + Hsl
            b = Math.Sqrt(hc1) + f(_selectedIndex, 16) + Hsl
            ' In this branch excavated soil is reused for backfill, and only the excess is hauled
            ' away.
            Vsl = a * b * (f(_selectedIndex, 16) + Hsl) - vdo
            'Если вынуто больше по кот-ну -грунта
            'чем его должно быть,то объем обр засыпки =0
            If Vsl <= 0 Then Vsl = 0

            'Объем вывозимого грунта
            Vsl2 = Vsl1
            ' Vsl2 keeps the original excavated volume, so the weight can be scaled in proportion
            ' below.
            Vsl1 = Vsl1 - Vsl
            If MenuItem09.Checked And Vsl1 >= 0 Then
                stts = stts + "Объем вывозимого грунта: " + Format(Vsl1, "0.0##") + "м3" + stt
            End If

            If Vsl1 <= 0 Then
            Else

                ' For example, 140 t from 70 m3 with 30 m3 reused leaves 40 m3 and 140 * 40 / 70 =
                ' 80 t. Vsl1 > 0 here implies Vsl2 > Vsl >= 0, so the divisor is never zero.
                sr = sr * Vsl1 / Vsl2
                If MenuItem09.Checked Then stts = stts + "Вес вывозимого грунта: " + Format(sr, "0.0##") + "т" + stt

                If ibaza2(113) >= 0 Then
                    hsl2 = sr * ibaza2(84 + ibaza2(113)) / 100
                    If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) вывоза грунта: " + Format(hsl2, "0.0##") + "руб" + stt
                    h5 = h5 + hsl2
                End If

            End If

24356:      If Vsl = 0 Then GoTo L0
            ' Reused soil has no material charge; only placement and compaction are priced.
            If MenuItem09.Checked Then stts = stts + "Объем обратной засыпки: " + Format(Vsl, "0.0##") + "м3" + stt

            hsl2 = Vsl * ibaza2(106) / 1000
            If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) устройства обратной засыпки: " + Format(hsl2, "0.0##") + "руб" + stt
            h5 = h5 + hsl2

            'Уплотнение грунтовой подушки
            If ibaza2(163) = 1 Then

                hsl2 = Vsl * ibaza2(164) / 100
                If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) уплотнения обратной засыпки: " + Format(hsl2, "0.0##") + "руб" + stt
                h5 = h5 + hsl2

            End If

        End If

' Backfill steps jump here when there is no volume.
L0:
        'Водопонижение
2435:   If skvaj.Check4.CheckState = CheckState.Checked And ibaza2(114) = 1 Then

            'Номер столбца таблицы скважин
            skvaj.BoreholeGrid.Col = 2
            ' Column 2 of the borehole row still selected by the search is compared with the level
            ' of the pit bottom, including the extra depth Hsl.
            Asl = Val(skvaj.BoreholeGrid.Text) - (Val(skvaj.Text1.Text) + f(_selectedIndex, 38) - f(_selectedIndex, 3) + Hsl)

            If Asl > 0 Then

                a = Math.Sqrt(hc1) + Asl
                b = Math.Sqrt(hc1) + Asl
                Vsl = a * b * Asl

                If MenuItem09.Checked Then stts = stts + "Высота уровня воды от подошвы ростверка: " + Format(Asl, "0.0##") + "м" + stt
                If MenuItem09.Checked Then stts = stts + "Объем мокрого грунта: " + Format(Vsl, "0.0##") + "м3" + stt
                If MenuItem09.Checked Then stts = stts + "Стоимость (в базе) водопонижения: " + Format(ibaza2(111) / 100 * Vsl, "0.0##") + "руб" + stt
                ' Dewatering is priced at ibaza2(111) per 100 m3 of wet soil.
                h5 = h5 + ibaza2(111) / 100 * Vsl

            End If

        End If

        If MenuItem09.Checked Then stts = stts & stt & stt
        ' h5 is kept in currency units and shown in thousands.
        If MenuItem09.Checked Then stts = stts + "Общая стоимость в базовых ценах Сtot = " + Format(h5 / 1000, "0.0##") + "тыс. руб" + stt

        'МЕНЯЕМ НА ТЕКУЩУЮ
        h5 = h5 * ibaza2(110) / 100
        ' ibaza2(110) is a percentage, so 450 turns 250000 into 1125000, shown as 1125.0 thousand.
        If MenuItem09.Checked Then stts = stts + "Коэффициент инфляции = " & Format(ibaza2(110) / 100, "0.00") & stt
        If MenuItem09.Checked Then stts = stts + "Общая стоимость в текущих ценах Сtot = " + Format(h5 / 1000, "0.0##") + "тыс. руб" + stt

        'Номер строки таблицы скважин
        skvaj.BoreholeGrid.Row = hskv
        'на месте

L1:
4453:   _Label12_1.Text = "Cт: " + Format(h5 / 1000, "0.0")
        ' The AK factor is prefixed to the cost text already set.
        _Label12_1.Text = "AK: " + Format(AkFactor, "0.00") + "  " + _Label12_1.Text

L2:
35:     If MenuItem09.Checked Then
            On Error GoTo L3
            ' If deleting the old report fails, for example because it does not exist, L3 resumes
            ' at the statement after Kill.
            Kill(stempdir_ + "sysrostvc.rrr")
            On Error GoTo 0
            ' Channel 15 is opened, written and closed here, so the file is complete when the
            ' method exits.
            FileOpen(15, stempdir_ + "sysrostvc.rrr", OpenMode.Output)
            On Error GoTo 0
            WriteLine(15, stts)
            FileClose(15)
            Exit Sub
L3:
1:          Resume Next
2:          MsgBox("Ошибка сохранения отчета по расчету стоимости.", MsgBoxStyle.Critical, "Сохранение файла")
        End If


        Exit Sub
' Reached through any error after On Error GoTo L5, including the three input checks.
L5:
24:     _Label12_1.Text = "Cт: " + "ОШИБКА !"
        On Error GoTo 0
        ' Jumps back so that the report collected so far is still written.
        GoTo L2
    End Sub

End Class
