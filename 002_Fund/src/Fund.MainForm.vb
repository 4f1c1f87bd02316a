' Builds the foundation-base strength report for soil entry krgru by appending text to sgrup;
' detailed steps are written only when MenuItem09 is checked, while failure messages are written
' regardless. A first Do loop runs once per bending plane (ll = 0, then 1) and checks bearing
' capacity. With f(krgru, 35) = 1 it takes the seismic p0/pb/Nu,eq route, with 0 the reduced-width
' Nu route, and soil code 8 in GridPictureB has its own Rc,n branch. A second two-pass loop checks
' plane sliding, reusing bb1/bb2, FIrad6, CI and the reduced sizes left by the first loop. Every
' passing check raises nkir55 to the largest demand-to-capacity ratio seen, and any failing check
' ends the routine, so later checks are not reported.
Imports System.Math

Partial Class Fund
    Inherits Form

    Private Sub seism()
        Dim qqhh4 As Single, mmmG As Single, ns5 As Single, ns2 As Single, Sm As Single, R As Single, El As Single, Ml As Single
        Dim fiTbl As Double, AA As Double
        Dim ymax As Short, d As Short
        Dim WW As Single, keq As Single, CI As Single, kF3 As Single, kF2 As Single, kF1 As Single, FIrad6 As Single
        Dim bb2 As Single, bb1 As Single, B4 As Single, B7 As Single, l2 As Single, PPP As Single, Vl1arG As Single
        Dim VRsch1 As Single, vrasch As Single, Qhh As Single

        ' The heading is chosen by f(krgru, 35), the same flag that later selects the seismic
        ' formulas (1) or the ordinary bearing-capacity formulas (0).
        If f(krgru, 35) = 1 Then
            If MenuItem09.Checked Then sgrup = sgrup & "{ Проверка основания фундамента при сейсмическом воздействии" & vbNewLine
            If MenuItem09.Checked Then sgrup = sgrup & "согласно требований СП 22.13330.2016 (раздел 6.13) }" & vbNewLine & vbNewLine
        Else
            If MenuItem09.Checked Then sgrup = sgrup & "{ Проверка основания фундамента по несущей способности" & vbNewLine
            If MenuItem09.Checked Then sgrup = sgrup & "согласно требований СП 22.13330.2016 (раздел 5.7) }" & vbNewLine & vbNewLine
        End If

        Dim qqhh As Single, qqhh5 As Single, klg11 As Single
        Dim z As Short, jag As Short, Jk As Short
        Dim mmm5 As Single, fiGrad As Single, em As Single
        Dim Vll1 As Double
        Dim c2 As Single, c1 As Single, q2 As Single, q1 As Single, v2 As Single, v1 As Single, Nc As Single, Nq As Single, Ny As Single
        Dim angT As Short, igr As Short
        Dim a As Double
        Dim B6 As Short, ii As Short, iy As Short
        Dim pb As Single, p0 As Single
        Dim slu As String
        Dim Sc As Single, Sq As Single, Sy As Single, n As Single, An As Single, Akp As Single, ASe As Single, Lh As Single, hs As Single, B1 As Single
        Dim MGru As Single, hsl As Single, hsl2 As Single, hsl3 As Single, Jj3 As Single
        Dim ll As Short
        Dim nl As String = vbNewLine

        ' ll selects the plane being checked. The loop leaves at n10 after the ll = 1 pass, so a
        ' GoTo n10 taken during the first pass still lets the second plane run.
        ll = 0
        Do
            If MenuItem09.Checked Then
                If ll = 1 Then sgrup = sgrup & "Поверка на действие Ma и Та" & nl
                If ll = 0 Then sgrup = sgrup & "Поверка на действие Mb и Тb" & nl
            End If

            ' Qhh is the moment in the checked plane, vrasch the width along it, VRsch1 the other
            ' dimension, PPP the perpendicular moment and Vl1arG the maximum edge pressure. vrasch
            ' and VRsch1 are reduced in place further down, so every pass reloads them from the
            ' fields here.
            If ll = 0 Then Qhh = fqam : vrasch = fqa : VRsch1 = fqb : Vl1arG = qga1r : PPP = fqbm
            If ll = 1 Then Qhh = fqbm : vrasch = fqb : VRsch1 = fqa : Vl1arG = qgb1r : PPP = fqam

            ' When f(krgru, 82) is positive, the edge pressure comes from qga1rp/qgb1rp instead;
            ' only the seismic step at n11 and the rock step at n12 read it.
            If f(krgru, 82) > 0 Then
                If ll = 0 Then Vl1arG = qga1rp
                If ll = 1 Then Vl1arG = qgb1rp
            End If

            If MenuItem09.Checked Then sgrup = sgrup & "Полная вертикальная сила N = " & Format(fqn, "0.0##") & "т" & nl
            If MenuItem09.Checked Then
                If ll = 1 Then sgrup = sgrup & "Полный момент в уровне подошвы в проверяемой плоскости M = " & Format(Qhh, "0.0##") & "тм" & nl
                If ll = 0 Then sgrup = sgrup & "Полный момент в уровне подошвы в проверяемой плоскости M = " & Format(Qhh, "0.0##") & "тм" & nl
                ' The perpendicular moment is reported only for the ordinary check, the only case
                ' that later uses eb.
                If f(krgru, 35) = 0 And f(krgru, 89) = 0 Then
                    If ll = 1 Then sgrup = sgrup & "Полный момент в уровне подошвы в перпендикулярной плоскости Mп = " & Format(PPP, "0.0##") & "тм" & nl
                    If ll = 0 Then sgrup = sgrup & "Полный момент в уровне подошвы в перпендикулярной плоскости Mп = " & Format(PPP, "0.0##") & "тм" & nl
                End If
                If f(krgru, 35) = 0 And f(krgru, 89) = 1 Then
                    PPP = 0
                    sgrup = sgrup & "Полный момент в уровне подошвы в перпендикулярной плоскости Mп = 0" & nl
                End If
            End If

            ' Eccentricity ea = M/N; for example, M = 12 tm and N = 60 t give ea = 0.2 m.
            MGru = Qhh / fqn
            If MenuItem09.Checked Then sgrup = sgrup & "Эксцентриситет ea = M/N = " & Format(MGru, "0.0##") & "м" & nl
            ' In a single-line If, everything after Then belongs to the If, so the 10 mm note is
            ' printed only when ea was exactly zero and is replaced by 0.01 m.
            If MGru = 0 Then MGru = 0.01 : If MenuItem09.Checked Then sgrup = sgrup & "Принимаем ea = 10мм" & nl

            ' eb is used only in the ordinary check, where it shortens the length to L' = L -
            ' 2*eb; a zero eb becomes 0.01 m in the same way as ea.
            If f(krgru, 35) = 0 And f(krgru, 89) = 0 Then
                l2 = PPP / fqn
                If MenuItem09.Checked Then sgrup = sgrup & "Эксцентриситет eb = Mп/N = " & Format(l2, "0.0##") & "м" & nl
                If l2 = 0 Then l2 = 0.01 : If MenuItem09.Checked Then sgrup = sgrup & "Принимаем eb = 10мм" & nl
            End If

            ' For the base reported by its diameter in the ordinary check, eb is forced to zero,
            ' so L' ends up equal to the equivalent square side.
            If f(krgru, 35) = 0 And f(krgru, 89) = 1 Then
                l2 = 0 : If MenuItem09.Checked Then sgrup = sgrup & "Эксцентриситет eb = Mп/N = 0" & nl
            End If

            'проверка условия e<b/3 -прямоуг., e<b/4 -круг.
            If f(krgru, 89) = 0 Then
                ' f(krgru, 89) = 0 is the base reported with width b and length L, and f(krgru,
                ' 89) = 1 is the base reported by its diameter; the two values select different
                ' reduction formulas below.
                If MenuItem09.Checked Then
                    sgrup = sgrup & "Ширина фундамента (размер по направлению плоскости момента) b = " & Format(vrasch, "0.0##") & "м" & nl
                    sgrup = sgrup & "Длина фундамента L = " & Format(VRsch1, "0.0##") & "м" & nl
                End If
            End If

            If f(krgru, 89) = 1 Then
                If MenuItem09.Checked Then sgrup = sgrup & "Диаметр фундамента b = " & Format(vrasch, "0.0##") & "м" & nl
            End If

            ' The ea < b/3 and ea < b/4 limits apply only in the seismic case. Exceeding them ends
            ' the whole routine, so neither the second plane nor the sliding check is reported; b
            ' = 3 m gives limits of 1.0 m and 0.75 m.
            If f(krgru, 35) = 0 Then GoTo n2
            If f(krgru, 89) = 0 Then
                If MenuItem09.Checked Then sgrup = sgrup & "Проверяем условие ea < b/3 = " & Format(vrasch / 3, "0.0##") & "м" & nl
                If MGru < vrasch / 3 Then
                    If MenuItem09.Checked Then sgrup = sgrup & "Выполняется " & nl
                Else
                    sgrup = sgrup & "Условие не выполняется - недопустимый эксцентриситет" & nl : Exit Sub
                End If
            End If

            If f(krgru, 89) = 1 Then
                If MenuItem09.Checked Then sgrup = sgrup & "Проверяем условие ea < b/4 = " & Format(vrasch / 4, "0.0##") & "м" & nl
                If MGru < vrasch / 4 Then
                    If MenuItem09.Checked Then sgrup = sgrup & "Выполняется " & nl
                Else
                    sgrup = sgrup & "Условие не выполняется - недопустимый эксцентриситет" & nl : Exit Sub
                End If
            End If
n2:

            'проверка условия e>b/6 -прямоуг., e>b/8 -круг.
            If f(krgru, 89) = 0 And f(krgru, 35) = 1 Then
                ' Seismic rectangular base: ea > b/6 means partial lift-off, and the width becomes
                ' bc = 1.5*(b - 2*ea); for example, b = 3 m and ea = 0.6 m > 0.5 m give bc =
                ' 1.5*1.8 = 2.7 m.
                If MenuItem09.Checked Then sgrup = sgrup & "Проверяем условие ea > b/6 = " & Format(vrasch / 6, "0.0##") & "м" & nl
                ' B7 keeps the full width before any reduction, because the n11 step retests the
                ' lift-off condition after vrasch has been overwritten.
                B7 = vrasch
                If vrasch / 6 < MGru Then
                    If MenuItem09.Checked Then sgrup = sgrup & "Выполняется - частичный отрыв подошвы" & nl
                    ' With f(krgru, 37) = 10 a partly lifted base is not accepted, and the routine
                    ' stops here.
                    If f(krgru, 37) = 10 Then sgrup = sgrup & "Условие не выполняется - недопустимый эксцентриситет" & nl : Exit Sub
                Else
                    If MenuItem09.Checked Then sgrup = sgrup & "Не выполняется - отрыва подошвы нет" & nl
                End If

                If vrasch / 6 < MGru Then
                    vrasch = 1.5 * (vrasch - 2 * MGru)
                    If MenuItem09.Checked Then
                        sgrup = sgrup & "Вычисляем условную ширину фундамента  " & nl
                        sgrup = sgrup & "bc = 1.5*(b-2*ea) = " & Format(vrasch, "0.0##") & "м" & nl
                        sgrup = sgrup & "Принимаем b = bc " & nl
                    End If
                End If
            End If

            If f(krgru, 89) = 1 And f(krgru, 35) = 1 Then
                ' Seismic circular base: lift-off starts at ea > D/8. With lift-off, the contact
                ' area is the full disc minus a cut-off segment of height hs = D - bc; without it
                ' the whole disc counts. In both cases b becomes the side of a square of equal
                ' area.
                If MenuItem09.Checked Then sgrup = sgrup & "Проверяем условие ea > b/8 = " & Format(vrasch / 8, "0.0##") & "м" & nl
                B7 = vrasch
                If vrasch / 8 < MGru Then
                    If MenuItem09.Checked Then sgrup = sgrup & "Выполняется - частичный отрыв подошвы" & nl
                Else
                    If MenuItem09.Checked Then sgrup = sgrup & "Не выполняется - отрыва подошвы нет" & nl
                End If

                If vrasch / 8 < MGru Then
                    B1 = vrasch
                    vrasch = qyyy * vrasch / 2
                    hs = B1 - vrasch
                    ' Chord of the cut-off segment, 2*sqrt(D*hs - hs^2), since B1/2*2 evaluates to
                    ' D.
                    Lh = Sqrt(B1 / 2 * 2 * hs - hs ^ 2) * 2
                    ' Segment area as the sector term r^2*atan(half-chord/(r - hs)) minus the
                    ' triangle Lh*(r - hs)/2, with r = D/2.
                    ASe = (B1 / 2) ^ 2 * Atan(Lh / 2 / (B1 / 2 - hs)) - Lh * (B1 / 2 - hs) / 2
                    Akp = 3.1415 * B1 ^ 2 / 4
                    An = vrasch ^ 2
                    B4 = Akp - ASe
                    If MenuItem09.Checked Then
                        sgrup = sgrup & "Вычисляем условную ширину фундамента  " & nl
                        sgrup = sgrup & "bc = Y1*D/2 = " & Format(vrasch, "0.0##") & "м" & nl
                        sgrup = sgrup & "Высота сегмента hs = D-bc = " & Format(hs, "0.0##") & "м" & nl
                        sgrup = sgrup & "Длина хорды Lh = корень(D/2*8*hs+4*hs^2) = " & Format(Lh, "0.0##") & "м" & nl
                        sgrup = sgrup & "Площадь сегмента Ase = (D/2)^2*arctn(Lh/2/(D/2-hs))-Lh*(D/2-hs)/2 = " & Format(ASe, "0.0##") & "м2" & nl
                        sgrup = sgrup & "Площадь круглой подошвы Akp = 3.1415*D^2/4 = " & Format(Akp, "0.0##") & "м2" & nl
                        sgrup = sgrup & "Площадь контакта круглой подошвы A = Akp-Ase = " & Format(B4, "0.0##") & "м2" & nl
                        sgrup = sgrup & "Условная ширина фундамента с учетом круглой формы подошвы:" & nl
                        sgrup = sgrup & "bc = корень(А) = " & Format(Sqrt(B4), "0.0##") & "м" & nl
                        sgrup = sgrup & "Принимаем b = bc " & nl
                    End If
                    ' The equivalent square side sqrt(A) replaces the diameter as b for all
                    ' formulas below.
                    vrasch = Sqrt(B4)
                Else
                    ' Example without lift-off: D = 2 m gives Akp = 3.1415 m2 and b ≈ 1.772 m.
                    Akp = 3.1415 * vrasch ^ 2 / 4
                    vrasch = Sqrt(Akp)
                    If MenuItem09.Checked Then
                        sgrup = sgrup & "Условная ширина фундамента с учетом круглой формы подошвы:" & nl
                        sgrup = sgrup & "bc = корень(3.1415*D^2/4) = " & Format(Sqrt(Akp), "0.0##") & "м" & nl
                        sgrup = sgrup & "Принимаем b = bc " & nl
                    End If
                End If
            End If

            ' Ordinary rectangular case: b' = b - 2*ea and L' = L - 2*eb. A non-positive result
            ' means full lift-off, and the routine stops without the bearing or sliding checks.
            If f(krgru, 89) = 0 And f(krgru, 35) = 0 Then
                If MenuItem09.Checked Then sgrup = sgrup & "Приведенная ширина фундамента по формуле (5.29): " & nl
                ' Example: b = 3 m with ea = 0.4 m gives b' = 2.2 m, while ea = 1.5 m gives b' = 0
                ' and stops.
                vrasch = vrasch - 2 * MGru
                sgrup = sgrup & "b' = b-2*ea = " & Format(vrasch, "0.0##") & "м" & nl
                If vrasch <= 0 Then
                    If MenuItem09.Checked Then sgrup = sgrup & "b' <= 0. Отрыв подошвы - расчет по несущей способности основавния не выполняем." & nl
                    Exit Sub
                End If

                If MenuItem09.Checked Then sgrup = sgrup & "Приведенная длина фундамента по формуле (5.29): " & nl
                VRsch1 = VRsch1 - 2 * l2
                sgrup = sgrup & "L' = L-2*eb = " & Format(VRsch1, "0.0##") & "м" & nl
                If VRsch1 <= 0 Then
                    If MenuItem09.Checked Then sgrup = sgrup & "L' <= 0. Отрыв подошвы - расчет по несущей способности основавния не выполняем." & nl
                    Exit Sub
                End If
            End If

            ' Ordinary circular case: the disc is first replaced by a square of equal area, and
            ' both eccentricities are subtracted from that square's side.
            If f(krgru, 89) = 1 And f(krgru, 35) = 0 Then
                If MenuItem09.Checked Then sgrup = sgrup & "Приведенная ширина фундамента по формуле (5.29): " & nl
                Akp = 3.1415 * vrasch ^ 2 / 4
                vrasch = Sqrt(Akp) - 2 * MGru
                sgrup = sgrup & "b' = корень(3.1415*D^2/4)-2*ea = " & Format(vrasch, "0.0##") & "м" & nl
                If vrasch <= 0 Then
                    If MenuItem09.Checked Then sgrup = sgrup & "b' <= 0. Отрыв подошвы - расчет по несущей способности основавния не выполняем." & nl
                    Exit Sub
                End If

                If MenuItem09.Checked Then sgrup = sgrup & "Приведенная длина фундамента по формуле (5.29): " & nl
                VRsch1 = Sqrt(Akp) - 2 * l2
                sgrup = sgrup & "L' = корень(3.1415*D^2/4)-2*eb = " & Format(VRsch1, "0.0##") & "м" & nl
                If VRsch1 <= 0 Then
                    If MenuItem09.Checked Then sgrup = sgrup & "L' <= 0. Отрыв подошвы - расчет по несущей способности основавния не выполняем." & nl
                    Exit Sub
                End If
            End If

            If MenuItem09.Checked Then
                If ll = 0 Then sgrup = sgrup & "Принимаем b1 = b, (b1 используется при расчете на сдвиг)" & nl
                If ll = 1 Then sgrup = sgrup & "Принимаем b2 = b, (b2 используется при расчете на сдвиг)" & nl
            End If
            ' Each plane's width is stored for the sliding check, where b1*b2 forms the cohesion
            ' area. In the seismic case the stored value may already be a contact width bc.
            If ll = 0 Then bb1 = vrasch
            If ll = 1 Then bb2 = vrasch

            ' Row 1 of GridPictureB is the layer directly under the base. Soil code 8 in column 5,
            ' reported as rock, skips the friction, shape-factor and table work and goes straight
            ' to n12.
            GridPictureB.Row = 1 : GridPictureB.Col = 5
            If Val(GridPictureB.Text) = 8 Then GoTo n12
            ' Column 7 is read as the friction angle in degrees; it is compared with deeper rows,
            ' used for the table lookups and converted with 3.1415/180 before Tan and Sin.
            GridPictureB.Col = 7 : FIrad6 = Val(GridPictureB.Text)
            If MenuItem09.Checked Then sgrup = sgrup & "Угол внутреннего трения грунта под подошвой фI = " & Format(FIrad6, "0.0##") & " градусов" & nl
            ' The seismic reduction of fI is 2, 4 or 7 degrees, depending on which of _seys6_7/8/9
            ' is checked, and 0 if none is checked. The sliding loop relies on this step and skips
            ' its own reduction under the same condition.
            If m_seism_fkor.Checked And f(krgru, 35) = 1 Then
                jag = 0
                If MenuItem09.Checked Then sgrup = sgrup & "Корректируем угол внутреннего трения грунта по формуле 6.48 СП22.13330.2016" & nl
                If _seys6_7.Checked Then jag = 2
                If _seys6_8.Checked Then jag = 4
                If _seys6_9.Checked Then jag = 7
                If MenuItem09.Checked Then sgrup = sgrup & "Уменьшаем значение на " & Format(jag, "0") & " градусов" & nl
                FIrad6 = FIrad6 - jag
                If MenuItem09.Checked Then sgrup = sgrup & "Принимаем в расчет значение фI = " & Format(FIrad6, "0.0##") & " градусов" & nl
            End If

            If f(krgru, 35) = 0 Then GoTo n4

            ' The F1-F3 interpolation below covers only 12 to 42 degrees, so a seismic fI outside
            ' that range stops the routine.
            If FIrad6 < 12 Then
                sgrup = sgrup & "Значение ФI меньше 12 градусов, невозможно определить значение коэффициентов !" & nl
                Exit Sub
            End If

            If FIrad6 > 42 Then
                sgrup = sgrup & "Значение ФI больше 42 градусов, невозможно определить значение коэффициентов !" & nl
                Exit Sub
            End If

            If MenuItem09.Checked Then sgrup = sgrup & "По графикам определяем значение коэффициентов F1,F2,F3 (рисунок 6.17) СП22.13330.2016" & nl
            ' Linear interpolation between entries 3 degrees apart, where entry k stands for 12 +
            ' 3*(k - 1) degrees; for example, fI = 20 falls in the 18-21 branch and takes two
            ' thirds of the step from entry 3 to entry 4.
            If FIrad6 <= 15 Then
                kF1 = f1(1) + (f1(2) - f1(1)) * (FIrad6 - 12) / 3
                kF2 = f2(1) + (f2(2) - f2(1)) * (FIrad6 - 12) / 3
                kF3 = f3(1) + (f3(2) - f3(1)) * (FIrad6 - 12) / 3
            ElseIf FIrad6 <= 18 Then
                kF1 = f1(2) + (f1(3) - f1(2)) * (FIrad6 - 15) / 3
                kF2 = f2(2) + (f2(3) - f2(2)) * (FIrad6 - 15) / 3
                kF3 = f3(2) + (f3(3) - f3(2)) * (FIrad6 - 15) / 3
            ElseIf FIrad6 <= 21 Then
                kF1 = f1(3) + (f1(4) - f1(3)) * (FIrad6 - 18) / 3
                kF2 = f2(3) + (f2(4) - f2(3)) * (FIrad6 - 18) / 3
                kF3 = f3(3) + (f3(4) - f3(3)) * (FIrad6 - 18) / 3
            ElseIf FIrad6 <= 24 Then
                kF1 = f1(4) + (f1(5) - f1(4)) * (FIrad6 - 21) / 3
                kF2 = f2(4) + (f2(5) - f2(4)) * (FIrad6 - 21) / 3
                kF3 = f3(4) + (f3(5) - f3(4)) * (FIrad6 - 21) / 3
            ElseIf FIrad6 <= 27 Then
                kF1 = f1(5) + (f1(6) - f1(5)) * (FIrad6 - 24) / 3
                kF2 = f2(5) + (f2(6) - f2(5)) * (FIrad6 - 24) / 3
                kF3 = f3(5) + (f3(6) - f3(5)) * (FIrad6 - 24) / 3
            ElseIf FIrad6 <= 30 Then
                kF1 = f1(6) + (f1(7) - f1(6)) * (FIrad6 - 27) / 3
                kF2 = f2(6) + (f2(7) - f2(6)) * (FIrad6 - 27) / 3
                kF3 = f3(6) + (f3(7) - f3(6)) * (FIrad6 - 27) / 3
            ElseIf FIrad6 <= 33 Then
                kF1 = f1(7) + (f1(8) - f1(7)) * (FIrad6 - 30) / 3
                kF2 = f2(7) + (f2(8) - f2(7)) * (FIrad6 - 30) / 3
                kF3 = f3(7) + (f3(8) - f3(7)) * (FIrad6 - 30) / 3
            ElseIf FIrad6 <= 36 Then
                kF1 = f1(8) + (f1(9) - f1(8)) * (FIrad6 - 33) / 3
                kF2 = f2(8) + (f2(9) - f2(8)) * (FIrad6 - 33) / 3
                kF3 = f3(8) + (f3(9) - f3(8)) * (FIrad6 - 33) / 3
            ElseIf FIrad6 <= 39 Then
                kF1 = f1(9) + (f1(10) - f1(9)) * (FIrad6 - 36) / 3
                kF2 = f2(9) + (f2(10) - f2(9)) * (FIrad6 - 36) / 3
                kF3 = f3(9) + (f3(10) - f3(9)) * (FIrad6 - 36) / 3
            ElseIf FIrad6 <= 42 Then
                kF1 = f1(10) + (f1(11) - f1(10)) * (FIrad6 - 39) / 3
                kF2 = f2(10) + (f2(11) - f2(10)) * (FIrad6 - 39) / 3
                kF3 = f3(10) + (f3(11) - f3(10)) * (FIrad6 - 39) / 3
            End If
            If MenuItem09.Checked Then sgrup = sgrup & "Коэффициент F1 = " & Format(kF1, "0.0##") & nl
            If MenuItem09.Checked Then sgrup = sgrup & "Коэффициент F2 = " & Format(kF2, "0.0##") & nl
            If MenuItem09.Checked Then sgrup = sgrup & "Коэффициент F3 = " & Format(kF3, "0.0##") & nl
n4:

            ' n is the length-to-width ratio of the sizes as reduced above. It is raised to at
            ' least 1, and above 5 all shape factors are set to 1.
            n = VRsch1 / vrasch
            If f(krgru, 89) = 0 Then
                If MenuItem09.Checked Then sgrup = sgrup & "Отношение n = L/b = " & Format(n, "0.0##") & nl
            Else
                If MenuItem09.Checked Then sgrup = sgrup & "Коэффициент n = " & Format(n, "0.0##") & nl
            End If
            If n < 1 Then n = 1 : If MenuItem09.Checked Then sgrup = sgrup & "n < 1, принимаем n = 1" & nl
            If MenuItem09.Checked Then sgrup = sgrup & "По формуле 5.33 определяем значение коэффициентов формы Sy,Sq,Sc" & nl
            If n > 5 Then
                n = 1 : If MenuItem09.Checked Then sgrup = sgrup & "При n > 5, принимаем Sy = Sq = Sc = 1" & nl
                Sy = 1 : Sq = 1 : Sc = 1
            Else
                ' Example n = 2: Sy = 0.875, Sq = 1.75, Sc = 1.15; at n = 1 they are 0.75, 2.5 and
                ' 1.3.
                Sy = 1 - 0.25 / n : If MenuItem09.Checked Then sgrup = sgrup & "Sy = 1-0.25/n = " & Format(Sy, "0.0##") & nl
                Sq = 1 + 1.5 / n : If MenuItem09.Checked Then sgrup = sgrup & "Sq = 1+1.5/n = " & Format(Sq, "0.0##") & nl
                Sc = 1 + 0.3 / n : If MenuItem09.Checked Then sgrup = sgrup & "Sc = 1+0.3/n = " & Format(Sc, "0.0##") & nl
            End If

            If MenuItem09.Checked Then sgrup = sgrup & "Расчетное значение удельного веса грунта (засыпка) выше подошвы YI' = " & Format(f(krgru, 39), "0.0##") & "т/м3" & nl
            ' With f(krgru, 47) other than 0, the field qh1rg is overwritten with f(krgru, 44) +
            ' f(krgru, 45) and keeps that value after this routine; only the seismic p0 formula
            ' uses it here.
            If f(krgru, 47) = 0 Then
                If MenuItem09.Checked Then sgrup = sgrup & "Глубина заложения фундамента d = " & Format(qh1rg, "0.0##") & "м" & nl
            Else
                qh1rg = f(krgru, 44) + f(krgru, 45)
                If MenuItem09.Checked Then sgrup = sgrup & "Глубина заложения фундамента d = hs+hcf = " & Format(qh1rg, "0.0##") & "м" & nl
            End If

            ' Column 8 is read as cohesion cI. Column 6, the unit weight, is kept as text in slu
            ' because later formulas re-read it with Val.
            GridPictureB.Col = 8 : CI = Val(GridPictureB.Text)
            If MenuItem09.Checked Then sgrup = sgrup & "Расчетное значение удельного сцепления грунта под подошвой cI = " & Format(CI, "0.0##") & "т/м2" & nl
            GridPictureB.Col = 6 : slu = GridPictureB.Text
            ' The ordinary check needs uniform soil down to a depth equal to the base width. If
            ' the first layer is thinner than b, the deeper rows must cover the gap; otherwise n5
            ' reports the violation and stops.
            If f(krgru, 35) = 0 Then
                GridPictureB.Col = 1 : If MenuItem09.Checked Then sgrup = sgrup & "Толщина первого слоя от подошвы hsl(1) = " & Format(Val(GridPictureB.Text), "0.0##") & "м" & nl
                hsl = Val(GridPictureB.Text)
                If hsl < vrasch Then
                    ' With fewer than four grid rows, a thin first layer goes straight to n5 and
                    ' fails.
                    If GridPictureB.Rows >= 4 Then
                        If m_sloi.Checked = False Then
                            ' Two-layer rule (m_sloi unchecked): the second layer must have the
                            ' same soil code, friction angle and cohesion, and together with the
                            ' first layer it must reach depth b. A second layer of code 8 goes
                            ' directly to n8.
                            GridPictureB.Row = 2 : GridPictureB.Col = 5 : Jj3 = Val(GridPictureB.Text)
                            If CShort(Jj3) = 8 Then GoTo n8
                            GridPictureB.Col = 1 : hsl2 = Val(GridPictureB.Text)
                            If MenuItem09.Checked Then sgrup = sgrup & "Толщина второго слоя от подошвы hsl(2) = " & Format(Val(GridPictureB.Text), "0.0##") & "м" & nl
                            If hsl + hsl2 < vrasch Then GoTo n5
                            GridPictureB.Col = 7 : If CSng(Val(GridPictureB.Text)) <> FIrad6 Then GoTo n5
                            GridPictureB.Col = 8 : If CSng(Val(GridPictureB.Text)) <> CI Then GoTo n5
                            GridPictureB.Col = 5 : If CInt(Val(GridPictureB.Text)) <> CInt(Jj3) Then GoTo n5
                            GridPictureB.Col = 6 : hsl3 = Val(GridPictureB.Text)
                            ' Thickness-weighted unit weight over depth b; for example, h1 = 1 m,
                            ' b = 2 m, YI1 = 1.8 and YI2 = 2.0 t/m3 give (1.8 + 1.0*2.0)/2 = 1.9
                            ' t/m3.
                            hsl = (hsl * Val(slu) + (vrasch - hsl) * hsl3) / vrasch
                        Else
                            ' Multilayer rule (m_sloi checked): hsl accumulates thickness times
                            ' unit weight, klg11 tracks the depth reached, and fI and cI are
                            ' lowered to the smallest values among the layers crossed.
                            klg11 = hsl
                            hsl = hsl * Val(slu)
                            For Jk = 2 To GridPictureB.Rows - 2
                                GridPictureB.Row = Jk : GridPictureB.Col = 5 : Jj3 = Val(GridPictureB.Text)
                                ' A layer of code 8 ends the scan. As the second row it just
                                ' restores the first layer's own unit weight; deeper down it
                                ' averages over the depth reached so far through n1.
                                If CShort(Jj3) = 8 And Jk = 2 Then hsl = hsl / klg11 : GoTo n8
                                If CShort(Jj3) = 8 And Jk > 2 Then GoTo n1
                                GridPictureB.Col = 7 : If CSng(Val(GridPictureB.Text)) < FIrad6 Then FIrad6 = Val(GridPictureB.Text)
                                GridPictureB.Col = 8 : If CSng(Val(GridPictureB.Text)) < CI Then CI = Val(GridPictureB.Text)
                                GridPictureB.Col = 1 : hsl2 = Val(GridPictureB.Text)
                                GridPictureB.Col = 6 : hsl3 = Val(GridPictureB.Text)
                                ' Once depth b is reached, only the part b - klg11 of the current
                                ' layer counts, the sum is divided by b, and the loop leaves
                                ' early.
                                If klg11 + hsl2 >= vrasch Then hsl = (hsl + (vrasch - klg11) * hsl3) / vrasch : Exit For
                                hsl = hsl + hsl2 * hsl3
                                klg11 = klg11 + hsl2
                            Next Jk
                            ' After a completed For, Jk equals Rows-1 and the sum is still
                            ' undivided, so n1 divides it by the total depth. After Exit For, the
                            ' division by b is already done, and n13 skips it.
                            If Jk <> GridPictureB.Rows - 1 Then GoTo n13
n1:
                            hsl = hsl / klg11
n13:
                            If MenuItem09.Checked Then
                                sgrup = sgrup & "Для многослойного основания значения фI и cI принимаем минимальными из слоев в пределах глубины, равной ширине подошвы:" & nl
                                sgrup = sgrup & "Значение фI = " & Format(FIrad6, "0.0##") & " градусов" & nl
                                sgrup = sgrup & "Значение cI = " & Format(CI, "0.0##") & "т/м2" & nl
                            End If
                        End If
n8:
                        If MenuItem09.Checked Then sgrup = sgrup & "Средневзвешенное расчетное значение удельного веса грунта под подошвой YI = " & Format(hsl, "0.0##") & "т/м3" & nl
                        ' Format follows the current culture and may write a decimal comma, while
                        ' Val reads only a period, so the comma is swapped before the averaged
                        ' weight goes back into slu.
                        GridPictureB.Row = 1 : slu = Format(hsl, "0.0##") : z = InStr(1, slu, ",", vbTextCompare)
                        If z > 0 Then slu = Strings.Left(slu, z - 1) & "." & Strings.Right(slu, Len(slu) - z)
                        GoTo n7
                    End If
' Reached by GoTo when a second layer is too thin or differs from the first, and by falling
' through when the grid has fewer than four rows.
n5:
                    GridPictureB.Row = 1
                    sgrup = sgrup & "Толщина первого слоя от подошвы менее приведенной ширины фундамента !" & nl
                    sgrup = sgrup & "Не выполняется требование п.5.7.11 СП 22.13330.2016 об однородности основания ниже подошвы до глубины не менее ее ширины." & nl
                    Exit Sub
                End If
            End If

            If MenuItem09.Checked Then sgrup = sgrup & "Расчетное значение удельного веса грунта под подошвой YI = " & Format(Val(slu), "0.0##") & "т/м3" & nl
n7:
            If f(krgru, 35) = 0 Then GoTo n6

            ' keq is 0.1, 0.2 or 0.4, depending on which of seys6(7), (8) or (9) is checked.
            If seys6(7).Checked Then keq = 0.1
            If seys6(8).Checked Then keq = 0.2
            If seys6(9).Checked Then keq = 0.4
            If MenuItem09.Checked Then sgrup = sgrup & "Принимаем коэффициент keq = " & Format(keq, "0.0##") & nl
            If MenuItem09.Checked Then sgrup = sgrup & "Вычисляем значение p0 по формуле 6.49 СП22.13330.2016" & nl
            ' p0 = Sq*F1*YI'*d + Sc*(F1 - 1)*cI/tan(fI), with the angle converted to radians
            ' through 3.1415/180.
            p0 = Sq * kF1 * f(krgru, 39) * qh1rg + Sc * (kF1 - 1) * CI / Tan(FIrad6 * 3.1415 / 180)
            If MenuItem09.Checked Then sgrup = sgrup & "p0 = Sq*F1*YI'*d+Sc*(F1-1)*cI/tg(фI) = " & Format(p0, "0.0##") & "т/м2" & nl

            If MenuItem09.Checked Then sgrup = sgrup & "Проверяем условие F2 < keq*F3 = " & Format(keq * kF3, "0.0##") & nl
            ' When F2 < keq*F3 the width term is dropped and pb = p0. Otherwise pb adds
            ' Sy*YI*b*(F2 - keq*F3); for example, p0 = 20, Sy = 0.875, YI = 1.9, b = 2.7 and a
            ' difference of 2 give pb ≈ 28.98 t/m2.
            If kF2 < keq * kF3 Then
                pb = p0 : If MenuItem09.Checked Then sgrup = sgrup & "Выполняется - принимаем pb=p0" & nl
            Else
                If MenuItem09.Checked Then sgrup = sgrup & "Не выполняется" & nl
                If MenuItem09.Checked Then sgrup = sgrup & "Вычисляем значение pb по формуле 6.50 СП22.13330.2016" & nl
                pb = p0 + Sy * Val(slu) * vrasch * (kF2 - keq * kF3)
                If MenuItem09.Checked Then sgrup = sgrup & "pb = p0+Sy*YI*b*(F2-keq*F3) = " & Format(pb, "0.0##") & "т/м2" & nl
            End If

            If f(krgru, 35) = 1 Then GoTo n11
n6:

            ' A non-positive vertical force skips the rest of the bearing check for this plane.
            If fqn <= 0 Then GoTo n10
            ' WW is the tangent of the load inclination, Q/N. If it exceeds sin(fI), the bearing
            ' check of this plane is skipped, and the sliding loop decides.
            If ll = 0 Then WW = fqamq / fqn
            If ll = 1 Then WW = fqbmq / fqn
            If MenuItem09.Checked And ll = 0 Then sgrup = sgrup & "Боковая сила Q = " & Format(fqamq, "0.0####") & "т" & nl
            If MenuItem09.Checked And ll = 1 Then sgrup = sgrup & "Боковая сила Q = " & Format(fqbmq, "0.0####") & "т" & nl
            If MenuItem09.Checked Then sgrup = sgrup & "Тангенс угла наклона к вертикали равнодействующей внешней нагрузки на основание по формуле 5.34:" & nl
            If MenuItem09.Checked Then sgrup = sgrup & "tg(б) = Q/N = " & Format(WW, "0.0####") & nl

            If MenuItem09.Checked Then sgrup = sgrup & "Проверяем выполнимость условия 5.35:" & nl
            If MenuItem09.Checked Then sgrup = sgrup & "tg(б) <= sin(фI) = " & Format(Sin(FIrad6 * 3.1415 / 180), "0.0##") & nl

            If WW <= Sin(FIrad6 * 3.1415 / 180) Then
                If MenuItem09.Checked Then sgrup = sgrup & scon8 & nl
            Else
                sgrup = sgrup & "Условие не выполняется - выполняем расчет на сдвиг по подошве (далее по отчету)" & nl : GoTo n10
            End If

            iy = 1
            ii = 1

            If MenuItem09.Checked And ll = 0 Then sgrup = sgrup & "Коэффициенты несущей способности по таблице (5.12):" & nl

            ' Finds the friction-angle interval in the factor tables. The loop rewrites B6, so the
            ' tested nodes are 5, 10, 15, each degree from 16 to 30, then 35, 40 and 45; d is the
            ' previous node and iy is d's row (1 = 0, 2 = 5, 3 = 10, 4 = 15, 5 = 16, and so on).
            ' For fI = 12 the loop stops at node 15 with iy = 3 and a = (12 - 10)/5 = 0.4.
            For B6 = 0 To 45
                If B6 = 41 Then d = 40 : B6 = 45
                If B6 = 36 Then d = 35 : B6 = 40
                If B6 = 31 Then d = 30 : B6 = 35
                If B6 >= 16 And B6 <= 30 Then d = B6 - 1
                If B6 = 11 Then d = 10 : B6 = 15
                If B6 = 6 Then d = 5 : B6 = 10
                If B6 = 0 Then d = 0 : B6 = 5
                If FIrad6 <= B6 Then a = (FIrad6 - d) / (B6 - d) : GoTo n14
                iy = iy + 1
            Next
            ' Angles above 45 leave the loop with B6 = 46 and a = 1. iy is then stepped back, so
            ' the upper node of the last interval, the 45-degree row, is used.
            a = 1
n14:

            ' The same search over the load inclination in degrees (57.2957... converts from
            ' radians). Columns are 0, 5, ..., 45 degrees, ii is the lower column and AA the
            ' fraction; for example, tan = 0.2 gives 11.31 degrees, ii = 3 (10 degrees) and AA ≈
            ' 0.26.
            For angT = 0 To 45 Step 5
                If angT = 0 Then ymax = 0 : angT = 5
                If angT > 5 Then ymax = angT - 5
                If 57.29577950560105 * Atan(WW) <= angT Then AA = (57.29577950560105 * Atan(WW) - ymax) / (angT - ymax) : Exit For
                ii = ii + 1
            Next

            ' -1 marks factors not yet found, so the Nq = 0 test below can tell a forced zero from
            ' an interpolated value.
            Ny = -1 : Nq = -1 : Nc = -1
            If B6 = 46 Then iy = iy - 1
            ' A -1 in any of the four table cells around the point, or one of the listed cell and
            ' inclination combinations, sets all three factors to 0. Nu then becomes 0, and the
            ' comparison at n3 fails for any positive N.
            If _bearingNgamma(iy, ii) = -1 Then Ny = 0 : Nq = 0 : Nc = 0
            If _bearingNgamma(iy, ii + 1) = -1 Then Ny = 0 : Nq = 0 : Nc = 0
            If _bearingNgamma(iy + 1, ii) = -1 Then Ny = 0 : Nq = 0 : Nc = 0
            If _bearingNgamma(iy + 1, ii + 1) = -1 Then Ny = 0 : Nq = 0 : Nc = 0
            If iy = 2 And ii = 2 And 57.29577950560105 * Atan(WW) > 4.9 Then Ny = 0 : Nq = 0 : Nc = 0
            If iy = 3 And ii = 3 And 57.29577950560105 * Atan(WW) > 9.8 Then Ny = 0 : Nq = 0 : Nc = 0
            If iy = 19 And ii = 7 And 57.29577950560105 * Atan(WW) > 26.5 Then Ny = 0 : Nq = 0 : Nc = 0
            If iy = 20 And ii = 7 And 57.29577950560105 * Atan(WW) > 29.8 Then Ny = 0 : Nq = 0 : Nc = 0
            If iy = 21 And ii = 8 And 57.29577950560105 * Atan(WW) > 32.7 Then Ny = 0 : Nq = 0 : Nc = 0
            If (fiTbl = 5 Or fiTbl = 10 Or fiTbl = 15 Or fiTbl = 16 Or fiTbl = 21 Or fiTbl = 26 Or fiTbl = 40 Or fiTbl = 45) And Not _bearingNgamma(iy + 1, ii + 1) = -1 Then Nq = 1

            If Nq = 0 Then GoTo n15
            ' Bilinear interpolation: first along the friction angle with a in both inclination
            ' columns, then between the two columns with AA. The same scheme gives Ny, Nq and Nc.
            v1 = _bearingNgamma(iy, ii) + (_bearingNgamma(iy + 1, ii) - _bearingNgamma(iy, ii)) * a
            v2 = _bearingNgamma(iy, ii + 1) + (_bearingNgamma(iy + 1, ii + 1) - _bearingNgamma(iy, ii + 1)) * a
            Ny = v1 + (v2 - v1) * AA

            q1 = _bearingNq(iy, ii) + (_bearingNq(iy + 1, ii) - _bearingNq(iy, ii)) * a
            q2 = _bearingNq(iy, ii + 1) + (_bearingNq(iy + 1, ii + 1) - _bearingNq(iy, ii + 1)) * a
            Nq = q1 + (q2 - q1) * AA

            c1 = _bearingNc(iy, ii) + (_bearingNc(iy + 1, ii) - _bearingNc(iy, ii)) * a
            c2 = _bearingNc(iy, ii + 1) + (_bearingNc(iy + 1, ii + 1) - _bearingNc(iy, ii + 1)) * a
            Nc = c1 + (c2 - c1) * AA

n15:
            If MenuItem09.Checked Then sgrup = sgrup & "Ny = " & Format(Ny, "0.0##") & nl
            If MenuItem09.Checked Then sgrup = sgrup & "Nq = " & Format(Nq, "0.0##") & nl
            If MenuItem09.Checked Then sgrup = sgrup & "Nc = " & Format(Nc, "0.0##") & nl

            If MenuItem09.Checked Then sgrup = sgrup & "Предельное сопротивление по формуле (5.32):" & nl
            ' Nu = b'*L'*(Ny*Sy*b'*YI + Nq*Sq*YI'*hz + Nc*Sc*cI), where YI comes from slu
            ' (possibly averaged above) and hz from f(krgru, 16).
            Vll1 = vrasch * VRsch1 * (Ny * Sy * vrasch * Val(slu) + Nq * Sq * f(krgru, 39) * f(krgru, 16) + Nc * Sc * CI)
            If MenuItem09.Checked Then sgrup = sgrup & "Nu = b'*L'*(Ny*Sy*b'*YI+Nq*Sq*YI'*hz+Nc*Sc*CI) = " & Format(Vll1, "0.0##") & "т" & nl
n3:
            ' n3 is shared with the ordinary rock branch, which arrives with Nu = b'*L'*Rc,n. Yc
            ' comes from the row-1 soil code, and for code 8 from the weathering text in column 10
            ' (1, 0.9 or 0.8).
            GridPictureB.Col = 5 : GridPictureB.Row = 1 : igr = CShort(Val(GridPictureB.Text))
            If igr = 1 Then Ml = 1
            If igr = 2 Then Ml = 1
            If igr = 3 Then Ml = 0.9
            If igr = 4 Then Ml = 0.9
            If igr = 5 Then Ml = 0.85
            If igr = 6 Then Ml = 0.85
            If igr = 7 Then Ml = 0.85
            If igr = 8 Then
                GridPictureB.Col = 10
                If GridPictureB.Text = "невыветрелый" Or GridPictureB.Text = "слабовыветрелый" Then Ml = 1
                If GridPictureB.Text = "выветрелый" Then Ml = 0.9
                If GridPictureB.Text = "сильновыветрелый" Then Ml = 0.8
            End If
            If igr = 9 Then Ml = 0.85

            If MenuItem09.Checked Then sgrup = sgrup & "Согласно пункта 5.7.2 СП 22.13330.2016 принимаем" & nl
            If MenuItem09.Checked Then sgrup = sgrup & "коэффициент условий работы Yc = " & Format(Ml, "0.0#") & nl

            ' Yn is 1.1, 1.15 or 1.2 for category 1, 2 or 3 in m_geot_kat_soor.
            If Val(m_geot_kat_soor.Text) = 3 Then El = 1.2
            If Val(m_geot_kat_soor.Text) = 2 Then El = 1.15
            If Val(m_geot_kat_soor.Text) = 1 Then El = 1.1
            If MenuItem09.Checked Then sgrup = sgrup & "Коэффициент надежности по ответственности Yn = " & Format(El, "0.0#") & nl

            If MenuItem09.Checked Then sgrup = sgrup & "Проверяем условие (5.27):" & nl
            If MenuItem09.Checked Then sgrup = sgrup & "N <= Yc*Nu/Yn = " & Format(Ml * Vll1 / El, "0.0##") & "т" & nl & nl
            ' The limit Yc*Nu/Yn is multiplied by the KstMenuItem factor for the comparison, while
            ' the printed limit is unscaled; for example, Yc = 0.9, Nu = 500 t and Yn = 1.15 give
            ' 391.3 t.
            If fqn < Ml * Vll1 / El * Val(KstMenuItem.Text) Then
                If MenuItem09.Checked Then sgrup = sgrup & "Проверка выполняется " & nl & nl
                ' nkir55 holds the largest N/(Yc*Nu/Yn) among passed checks; this routine only
                ' raises it and never lowers it.
                If fqn / (Ml * Vll1 / El) > nkir55 Then nkir55 = fqn / (Ml * Vll1 / El)
                GoTo n10
            Else
                sgrup = sgrup & "Условие N <= Yc*Nu/Yn не выполняется - прочноcть не обеспечена !" & nl : Exit Sub
            End If

n11:
            ' Seismic case: the lift-off test is repeated against the full width in B7, since
            ' vrasch may already be the contact width. With lift-off, Pmax must not exceed pb, and
            ' Nu,eq = 0.5*bc*L*pb.
            If (f(krgru, 89) = 0 And B7 / 6 < MGru) Or (f(krgru, 89) = 1 And B7 / 8 < MGru) Then
                If MenuItem09.Checked Then sgrup = sgrup & "Максимальное расчетное краевое давление по подошве фундамента Pmax = " & Format(Vl1arG, "0.0##") & "т/м2" & nl
                If MenuItem09.Checked Then sgrup = sgrup & "( смотри расчет напряжений Gmax,ar и Gmax,br в начале отчета )" & nl
                If MenuItem09.Checked Then sgrup = sgrup & "Проверяем условие Pmax <= pb = " & Format(pb, "0.0##") & nl
                If Vl1arG <= pb * Val(KstMenuItem.Text) Then
                    If Vl1arG / pb > nkir55 Then nkir55 = Vl1arG / pb
                    If MenuItem09.Checked Then sgrup = sgrup & scon8 & nl
                    If MenuItem09.Checked Then sgrup = sgrup & "Вычисляем вертикальную составляющую силы предельного сопротивления основания Nu,eq по формуле 6.56 СП22.13330.2016:" & nl
                    R = 0.5 * vrasch * VRsch1 * pb
                    If f(krgru, 89) = 0 Then
                        If MenuItem09.Checked Then sgrup = sgrup & "Nu,eq = 0.5*bc*L*pb = " & Format(R, "0.0##") & "т" & nl
                    Else
                        If MenuItem09.Checked Then sgrup = sgrup & "Nu,eq = 0.5*bc*D*pb = " & Format(R, "0.0##") & "т" & nl
                    End If
                Else
                    sgrup = sgrup & "Условие не выполняется - Pmax > pb !" & nl : Exit Sub
                End If
            Else
                If MenuItem09.Checked Then sgrup = sgrup & "Вычисляем эксцентриситет эпюры предельного давления eu по формуле 6.52 СП22.13330.2016:" & nl
                ' Without lift-off the limit pressure runs linearly from p0 to pb across the
                ' width, and eu is the eccentricity of that trapezium; for example, b = 3 m, pb =
                ' 60 and p0 = 20 t/m2 give eu = 120/480 = 0.25 m.
                em = (vrasch * (pb - p0)) / (6 * (pb + p0))
                If MenuItem09.Checked Then sgrup = sgrup & "eu = b*(pb-p0)/(6*(pb+p0)) = " & Format(em, "0.0##") & "м" & nl
                ' If ea is within eu, the whole trapezium counts. Otherwise b*L*pb is divided by 1
                ' + 6*ea/b; for example, ea = 0.5 m and b = 3 m halve it.
                If MGru <= em Then
                    If MenuItem09.Checked Then sgrup = sgrup & "Вычисляем вертикальную составляющую силы предельного сопротивления основания Nu,eq по формуле 6.53 СП22.13330.2016:" & nl
                    R = 0.5 * vrasch * VRsch1 * (pb + p0)
                    If f(krgru, 89) = 0 Then sgrup = sgrup & "Nu,eq = 0.5*b*L*(pb+p0) = " & Format(R, "0.0##") & "т" & nl
                    If f(krgru, 89) = 1 Then sgrup = sgrup & "Nu,eq = 0.5*b*D*(pb+p0) = " & Format(R, "0.0##") & "т" & nl
                Else
                    If MenuItem09.Checked Then sgrup = sgrup & "Вычисляем вертикальную составляющую силы предельного сопротивления основания Nu,eq по формуле 6.54 СП22.13330.2016:" & nl
                    R = vrasch * VRsch1 * pb / (1 + 6 * MGru / vrasch)
                    If f(krgru, 89) = 0 Then
                        If MenuItem09.Checked Then sgrup = sgrup & "Nu,eq = b*L*pb/(1+6*ea/b) = " & Format(R, "0.0##") & "т" & nl
                    Else
                        If MenuItem09.Checked Then sgrup = sgrup & "Nu,eq = b*D*pb/(1+6*ea/b) = " & Format(R, "0.0##") & "т" & nl
                    End If
                End If
            End If

n12:
            GridPictureB.Row = 1
            GridPictureB.Col = 5
            ' n12 is reached from the seismic steps above and directly for soil code 8. Yc,eq is
            ' 1, 0.8 or 0.6 by seys1/2/3, and Yn is set again because this route may bypass n3.
            If seys1.Checked Then Sm = 1
            If seys2.Checked Then Sm = 0.8
            If seys3.Checked Then Sm = 0.6
            If Val(m_geot_kat_soor.Text) = 3 Then El = 1.2
            If Val(m_geot_kat_soor.Text) = 2 Then El = 1.15
            If Val(m_geot_kat_soor.Text) = 1 Then El = 1.1

            ' Code 8: the ordinary check builds Nu from Rc,n in column 9 and returns to n3 for Yc
            ' and the comparison. The seismic check compares Pmax directly with Yc,eq*Rc,n/Yn.
            If Val(GridPictureB.Text) = 8 Then
                If MenuItem09.Checked And f(krgru, 35) = 1 Then sgrup = sgrup & "Cейсмический коэффициент условий работы Yc,eq = " & Format(Sm, "0.0#") & nl
                If MenuItem09.Checked And f(krgru, 35) = 1 Then sgrup = sgrup & "Коэффициент надежности по ответственности Yn = " & Format(El, "0.0#") & nl
                GridPictureB.Col = 9 : sgrup = sgrup & "В основании скала, Rc,n = " & GridPictureB.Text & "т/м2" & nl
                If f(krgru, 35) = 1 Then
                    If MenuItem09.Checked Then sgrup = sgrup & "Максимальное расчетное краевое давление по подошве фундамента Pmax = " & Format(Vl1arG, "0.0##") & "т/м2" & nl
                    If MenuItem09.Checked Then sgrup = sgrup & "( смотри расчет напряжений Gmax,ar и Gmax,br в начале отчета )" & nl
                    If MenuItem09.Checked Then sgrup = sgrup & "Проверяем условие Pmax <= Yc,eq*Rc,n/Yn = " & Format(Sm * Val(GridPictureB.Text) / El, "0.0##") & "т/м2" & nl
                End If
                If f(krgru, 35) = 0 Then
                    If MenuItem09.Checked Then sgrup = sgrup & "Предельное сопротивление по формуле (5.28):" & nl
                    Vll1 = vrasch * VRsch1 * Val(GridPictureB.Text)
                    If MenuItem09.Checked Then sgrup = sgrup & "Nu = b'*L'*Rc,n = " & Format(Vll1, "0.0##") & "т" & nl
                    GoTo n3
                End If
                If f(krgru, 35) = 1 Then
                    ' Example: Rc,n = 500 t/m2, Yc,eq = 0.8 and Yn = 1.1 give an allowed 363.6
                    ' t/m2 before the KstMenuItem factor.
                    If Vl1arG < Sm * Val(GridPictureB.Text) / El * Val(KstMenuItem.Text) Then
                        If MenuItem09.Checked Then sgrup = sgrup & "Проверка выполняется " & nl & nl
                        If Vl1arG / (Sm * Val(GridPictureB.Text) / El) > nkir55 Then nkir55 = Vl1arG / (Sm * Val(GridPictureB.Text) / El)
                        GoTo n10
                    Else
                        sgrup = sgrup & "Условие не выполняется - прочноcть не обеспечена !" & nl : Exit Sub
                    End If
                End If
            End If

            If MenuItem09.Checked Then sgrup = sgrup & "Cейсмический коэффициент условий работы Yc,eq = " & Format(Sm, "0.0#") & nl
            If MenuItem09.Checked Then sgrup = sgrup & "Коэффициент надежности по ответственности Yn = " & Format(El, "0.0#") & nl
            If MenuItem09.Checked Then sgrup = sgrup & "Проверяем условие (6.36) N <= Yc,eq*Nu,eq/Yn = " & Format(Sm * R / El, "0.0##") & "т" & nl
            ' Final seismic check for non-rock soil: N against Yc,eq*Nu,eq/Yn, with Nu,eq from
            ' whichever of the three formulas applied above.
            If fqn <= Sm * R / El * Val(KstMenuItem.Text) Then
                If MenuItem09.Checked Then sgrup = sgrup & "Проверка выполняется " & nl & nl
                If fqn / (Sm * R / El) > nkir55 Then nkir55 = fqn / (Sm * R / El)
            Else
                sgrup = sgrup & "Условие не выполняется - прочноcть не обеспечена !" & nl : Exit Sub
            End If

n10:
            ' After the second plane the loop ends; after the first, the next pass reloads the
            ' sizes from the fields.
            If ll <> 0 Then Exit Do
            ll = 1
            If MenuItem09.Checked Then sgrup = sgrup & nl
        Loop

        ' Sliding check for both planes. It runs only if no bearing pass ended the routine, and it
        ' reuses bb1, bb2, CI, FIrad6, vrasch and VRsch1 as the last bearing pass left them.
        ll = 0
        Do
            If MenuItem09.Checked Then
                If ll = 0 Then sgrup = sgrup & "Выполняем проверку фундамента на плоский сдвиг по подошве от действия силы Тb" & nl
                If ll = 1 Then sgrup = sgrup & "Выполняем проверку фундамента на плоский сдвиг по подошве от действия силы Тa" & nl
            End If
            GridPictureB.Row = 1 : GridPictureB.Col = 5

            ' A nonzero value in SecondMenuItem overrides the friction coefficient. Otherwise the
            ' coefficient comes from the soil-code table, or from tan(fI) when
            ' AltSystemModeMenuItem is checked and the code is not 8.
            If Val(SecondMenuItem.Text) <> 0 Then
                ns2 = Val(SecondMenuItem.Text)
                If MenuItem09.Checked Then sgrup = sgrup & "Коэффициент трения подошвы фундамента по грунту основания f = " & Format(ns2, "0.0#") & nl
            Else
                If AltSystemModeMenuItem.Checked = False Or Val(GridPictureB.Text) = 8 Then
                    GridPictureB.Col = 5 : igr = CShort(Val(GridPictureB.Text))

                    ' For codes 1 and 2 the coefficient drops from 0.55 to 0.45 when Check4 is
                    ' checked and the skvaj level is zero or above. And binds tighter than Or, so
                    ' the 0.55 test reads Unchecked Or (Checked And level < 0).
                    If igr = 1 And (Check4.CheckState = CheckState.Unchecked Or Check4.CheckState = CheckState.Checked And Val(skvaj.Text9.Text) < 0) Then ns2 = 0.55
                    If igr = 1 And Check4.CheckState = CheckState.Checked And Val(skvaj.Text9.Text) >= 0 Then ns2 = 0.45
                    If igr = 2 And (Check4.CheckState = CheckState.Unchecked Or Check4.CheckState = CheckState.Checked And Val(skvaj.Text9.Text) < 0) Then ns2 = 0.55
                    If igr = 2 And Check4.CheckState = CheckState.Checked And Val(skvaj.Text9.Text) >= 0 Then ns2 = 0.45
                    If igr = 3 Then ns2 = 0.45
                    If igr = 4 Then ns2 = 0.45
                    If igr = 5 Then ns2 = 0.3
                    If igr = 6 Then ns2 = 0.2
                    If igr = 7 Then ns2 = 0.2
                    If igr = 8 Then ns2 = 0.7

                    ' Code 9 reads column 14, takes 0.5 below 0.25 and 0.35 from 0.25 up, then
                    ' restores column 5 for the tests that follow.
                    If igr = 9 Then
                        GridPictureB.Col = 14 : ns5 = Val(GridPictureB.Text)
                        If ns5 < 0.25 Then ns2 = 0.5
                        If ns5 >= 0.25 Then ns2 = 0.35
                        GridPictureB.Col = 5
                    End If
                    If MenuItem09.Checked Then sgrup = sgrup & "Согласно талицы 75 пособия к СНиП 2.02.01-83 принимаем" & nl
                    If MenuItem09.Checked Then sgrup = sgrup & "коэффициент трения подошвы фундамента по грунту основания f = " & Format(ns2, "0.0#") & nl
                Else
                    GridPictureB.Col = 5 : fiGrad = FIrad6
                    ' Under this condition FIrad6 was already reduced in the bearing loop, so
                    ' fiGrad stays equal to it.
                    If m_seism_fkor.Checked And f(krgru, 35) = 1 Then
                    Else
                        If Val(GridPictureB.Text) = 9 Then GridPictureB.Col = 14 : ns5 = Val(GridPictureB.Text) : GridPictureB.Col = 5
                        ' And binds tighter than Or, so the reduction applies when (Check4 checked
                        ' And level >= 0) Or code 7 Or (code 9 And column 14 > 0.5).
                        If Check4.CheckState = CheckState.Checked And Val(skvaj.Text9.Text) >= 0 Or Val(GridPictureB.Text) = 7 Or Val(GridPictureB.Text) = 9 And ns5 > 0.5 Then
                            If seys6(7).Checked Then fiGrad = FIrad6 - 2 : mmmG = 2
                            If seys6(8).Checked Then fiGrad = FIrad6 - 4 : mmmG = 4
                            If seys6(9).Checked Then fiGrad = FIrad6 - 7 : mmmG = 7
                            sgrup = sgrup & "Согласно требований пункта 6.13.3 СП22.13330.2016 корректируем значение фI:" & nl
                            sgrup = sgrup & "фI = фI - " & Format(mmmG, "0") & " = " & Format(fiGrad, "0.0##") & nl
                        End If
                    End If

                    If MenuItem09.Checked Then sgrup = sgrup & "Подошва фундамента с повышенной шероховатостью" & nl
                    ' f = tan(fI); for example, fI = 24 degrees gives f ≈ 0.445.
                    ns2 = Tan(fiGrad * 3.1415 / 180)
                    If MenuItem09.Checked Then sgrup = sgrup & "Принимаем коэффициент трения подошвы фундамента по грунту основания f = tg(фI) = " & Format(ns2, "0.0#") & nl
                End If
            End If

            ' Groundwater uplift U = b*L*hw, with hw taken from skvaj.Text9 and the sizes left by
            ' the last bearing pass. U is 0 when hw is 0, when the level is below the base or when
            ' Check4 is unchecked.
            If Val(skvaj.Text9.Text) >= 0 And Check4.CheckState = CheckState.Checked Then
                If Val(skvaj.Text9.Text) = 0 Then
                    mmm5 = 0 : If MenuItem09.Checked Then sgrup = sgrup & "Уровень грунтовых вод совпадает с отметкой подошвы фундамента" & nl
                    If MenuItem09.Checked Then sgrup = sgrup & "Выталкивающая сила воды U = 0" & nl
                Else
                    mmm5 = vrasch * VRsch1 * Val(skvaj.Text9.Text)
                    If MenuItem09.Checked Then sgrup = sgrup & "Уровень грунтовых вод выше отметки подошвы фундамента на hw = " & skvaj.Text9.Text & "м" & nl
                    If MenuItem09.Checked Then sgrup = sgrup & "Выталкивающая сила воды U = L*b*hw = " & Format(mmm5, "0.0##") & "т" & nl
                End If
            Else
                mmm5 = 0
                If Check4.CheckState = CheckState.Checked Then sgrup = sgrup & "Уровень грунтовых вод ниже отметки подошвы фундамента" & nl
                If Check4.CheckState = CheckState.Unchecked Then sgrup = sgrup & "Грунтовые воды отсутствуют" & nl
                If MenuItem09.Checked Then sgrup = sgrup & "Выталкивающая сила воды U = 0" & nl
            End If

            If MenuItem09.Checked Then
                If ll = 0 Then sgrup = sgrup & "Сдвигающая сила (от нагрузки на фундамент) Q = " & Format(fqamq, "0.0##") & "т" & nl
                If ll = 1 Then sgrup = sgrup & "Сдвигающая сила (от нагрузки на фундамент) Q = " & Format(fqbmq, "0.0##") & "т" & nl
            End If
            If ll = 0 Then qqhh4 = fqamq
            If ll = 1 Then qqhh4 = fqbmq

            ' With SettingsToggleItem checked, a surcharge thrust Ea = q*tan^2(fI')*width*hz is
            ' added to the shear force, with q from LoadMenuItem. The width is fqb in the first
            ' pass and fqa in the second; for example, q = 1 t/m2, fI' = 30 degrees, width 3 m and
            ' hz = 2 m give 2 t.
            qqhh5 = 0
            If SettingsToggleItem.Checked = True Then
                If MenuItem09.Checked Then sgrup = sgrup & "Угол внутреннего трения грунта засыпки Fi'(z) = " & Format(f(krgru, 40), "0.0##") & "(градусы)" & nl
                If ll = 0 Then qqhh5 = Val(LoadMenuItem.Text) * Tan(f(krgru, 40) * 3.1415 / 180) ^ 2 * fqb * fqhh Else qqhh5 = Val(LoadMenuItem.Text) * Tan(f(krgru, 40) * 3.1415 / 180) ^ 2 * fqa * fqhh
                If f(krgru, 89) = 0 Then
                    If MenuItem09.Checked Then sgrup = sgrup & "Сдвигающая сила от полезной на поверхности Еа = qpol*(tn(Fi'(z)))^2*L*hz = " & Format(qqhh5, "0.0##") & "т" & nl
                Else
                    If MenuItem09.Checked Then sgrup = sgrup & "Сдвигающая сила от полезной на поверхности Еа = qpol*(tn(Fi'(z)))^2*D*hz = " & Format(qqhh5, "0.0##") & "т" & nl
                End If
            End If

            ' Yc is chosen again from the row-1 soil code, because the seismic bearing path never
            ' passes through n3.
            GridPictureB.Col = 5
            If Val(GridPictureB.Text) = 1 Then Ml = 1
            If Val(GridPictureB.Text) = 2 Then Ml = 1
            If Val(GridPictureB.Text) = 3 Then Ml = 0.9
            If Val(GridPictureB.Text) = 4 Then Ml = 0.9
            If Val(GridPictureB.Text) = 5 Then Ml = 0.85
            If Val(GridPictureB.Text) = 6 Then Ml = 0.85
            If Val(GridPictureB.Text) = 7 Then Ml = 0.85
            If Val(GridPictureB.Text) = 8 Then
                GridPictureB.Col = 10
                If GridPictureB.Text = "невыветрелый" Or GridPictureB.Text = "слабовыветрелый" Then Ml = 1
                If GridPictureB.Text = "выветрелый" Then Ml = 0.9
                If GridPictureB.Text = "сильновыветрелый" Then Ml = 0.8
            End If
            If Val(GridPictureB.Text) = 9 Then Ml = 0.85

            If MenuItem09.Checked Then sgrup = sgrup & "Согласно пункта 5.7.2 СП 22.13330.2016 принимаем" & nl
            If MenuItem09.Checked Then sgrup = sgrup & "коэффициент условий работы Yc = " & Format(Ml, "0.0#") & nl

            ' For code 8 cohesion is dropped, so the limit becomes Yc*(N - U)*f/Yn.
            GridPictureB.Row = 1 : GridPictureB.Col = 5 : If Val(GridPictureB.Text) = 8 Then CI = 0
            ' Yn (El) keeps its value from the bearing passes. Example: Yc = 1, N = 100 t, U = 10
            ' t, f = 0.45, b1 = b2 = 2 m, cI = 1 t/m2 and Yn = 1.1 give (40.5 + 4)/1.1 ≈ 40.45 t.
            qqhh = Ml * ((fqn - mmm5) * ns2 + bb1 * bb2 * CI) / El
            If MenuItem09.Checked Then sgrup = sgrup & "Проверяем выполнимость неравенства 5.36" & nl

            If SettingsToggleItem.Checked = True Then
                If MenuItem09.Checked And Val(GridPictureB.Text) <> 8 Then sgrup = sgrup & "Q+Еа <= Yc*((N-U)*f+b1*b2*cI)/Yn = " & Format(qqhh, "0.0##") & "м" & nl
                If MenuItem09.Checked And Val(GridPictureB.Text) = 8 Then sgrup = sgrup & "Q+Еа <= Yc*(N-U)*f/Yn = " & Format(qqhh, "0.0##") & "м" & nl
            Else
                If MenuItem09.Checked And Val(GridPictureB.Text) <> 8 Then sgrup = sgrup & "Q <= Yc*((N-U)*f+b1*b2*cI)/Yn = " & Format(qqhh, "0.0##") & "м" & nl
                If MenuItem09.Checked And Val(GridPictureB.Text) = 8 Then sgrup = sgrup & "Q <= Yc*(N-U)*f/Yn = " & Format(qqhh, "0.0##") & "м" & nl
            End If

            If MenuItem09.Checked And Val(GridPictureB.Text) <> 8 Then sgrup = sgrup & "Значения b1 и b2 смотри в расчете выше" & nl
            ' Q + Ea is compared with the limit times the KstMenuItem factor, and nkir55 is raised
            ' to (Q + Ea)/limit when that ratio is larger.
            If qqhh4 + qqhh5 <= qqhh * Val(KstMenuItem.Text) Then
                If MenuItem09.Checked Then sgrup = sgrup & scon8 & nl & nl
                If (qqhh4 + qqhh5) / qqhh > nkir55 Then nkir55 = (qqhh4 + qqhh5) / qqhh
            Else
                ' Exit Do also ends the routine, since nothing follows the loop, so a failing
                ' first plane leaves the second plane unchecked.
                sgrup = sgrup & "Условие не выполняется - сдвиг по подошве !" & nl : Exit Do
            End If

            ' ll switches once, so the sliding loop makes at most two passes.
            If ll <> 0 Then Exit Do
            ll = 1
            If MenuItem09.Checked Then sgrup = sgrup & nl
        Loop
    End Sub

End Class
