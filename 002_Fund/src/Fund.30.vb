' Computes soil pressure under a concrete underlay (подбетонка) placed beneath a foundation, as
' part of the Fund form. podbetonka widens the footing plan by the underlay offset on each side
' and adds the underlay's weight, reduced for groundwater where that applies. It then derives
' normative and design eccentricities in two directions and edge, mean and corner stresses, which
' it writes to shared fields such as qgb1p, qga1p, qgsredp and qg1p, with matching "rp" fields for
' design loads. A failed check sets kotv_trans to a code and returns early, and f(krgru, 56)
' selects one of three corner-stress methods. When the report gate holds, a step-by-step
' explanation is appended to sr11, and some checks run only on that path so the text can say why
' they failed.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
Partial Friend Class Fund
    Inherits Form

    ''' <summary>
    ''' Results go to shared fields, not to a return value. kotv_trans is only ever set here on
    ''' failure (1, 21, 22, 23, 24 or 33), never cleared, so the caller must reset it beforehand and
    ''' read it afterwards. After an early exit, stress fields assigned later in the sub keep
    ''' whatever values they held before the call.
    ''' </summary>
    Private Sub podbetonka()
        ' Qgg is half the B-side peak under a triangular distribution, qgsredz is the B-side mean
        ' stress, and qgsred1 is the mean stress from the rabinovich method (mode 2).
        Dim Qgg, qgsredz, qgsred1 As Single
        ' Flips signs so that the total moment about the underlay base (moment + extra moment +
        ' horizontal force × (H + hп)) is not negative; the later formulas assume this. Example: M
        ' = -3, fmadop = 0, T = 1, arm 1.5 gives -1.5, so M becomes 3 and T becomes -1, and the
        ' total becomes 1.5. These are shared fields and stay flipped after return. isllsl_1x and
        ' isllsl_2x are set to 1 here but are never reset to 0.
        If _moment1 + fmadop + _horizontalForce1 * (qh_tr + f(krgru, 82)) < 0 Then _moment1 = -_moment1 : _horizontalForce1 = -_horizontalForce1 : fmadop = -fmadop : isllsl_1x = 1
        If _moment2 + fmbdop + _horizontalForce2 * (qh_tr + f(krgru, 82)) < 0 Then _moment2 = -_moment2 : _horizontalForce2 = -_horizontalForce2 : fmbdop = -fmbdop : isllsl_2x = 1
        ' Ea and Eb hold normative edge distances (Ca, Cb in the report). Cd and Cf hold the
        ' effective plan sizes Ak and Bk used by mode 1. Qga2 and Qgb2 hold the normative
        ' eccentricities ea and eb.
        Dim Ea, Eb, Cf, Cd, Qga2, Qgb2, qa2, qb2 As Single
        ' Throughout the sub, Aп is built from qb2 and Bп from qa2, each widened by twice the
        ' offset f(krgru, 84), which is divided by 1000.
        qa2 = qa_tr : qb2 = qb_tr
        ' Report gate, repeated unchanged below: text is appended to sr11 only when krkf is
        ' nonzero, MenuItem09 is checked, _displaySubMode is 1 and _selectedIndex equals kr1. VB
        ' And evaluates every operand.
        If krkf <> 0 And MenuItem09.Checked = True And _displaySubMode = 1 And _selectedIndex = kr1 Then
            sr11 = sr11 & "***Расчет напряжений под подбетонкой***" & vbNewLine & vbNewLine
            sr11 = sr11 & "Высота подбетонки hп = " & Format(f(krgru, 82), "0.0##") & "м" & vbNewLine
            ' Example: qb2 = 2.0 and an offset of 100 give Aп = 2.0 + 100·2/1000 = 2.2 м.
            sr11 = sr11 & "Размер подбетонки Ап = " & Format(qb2 + f(krgru, 84) * 2 / 1000, "0.0##") & "м" & vbNewLine
            sr11 = sr11 & "Размер подбетонки Bп = " & Format(qa2 + f(krgru, 84) * 2 / 1000, "0.0##") & "м" & vbNewLine
            sr11 = sr11 & "Объемный вес материала подбетонки Yп = " & Format(f(krgru, 83), "0.0##") & "т/м3" & vbNewLine

        End If
        ' qyp starts at the full unit weight and is reduced below only when f(krgru, 36) is 0.
        qyp = f(krgru, 83)
        If f(krgru, 36) = 0 Then
            ' A non-negative value in skvaj.Text9 takes the whole underlay as submerged, so 1 т/м3
            ' is subtracted for buoyancy, as the report line states.
            If Val(skvaj.Text9.Text) >= 0 Then
                qyp = f(krgru, 83) - 1
                If krkf <> 0 And MenuItem09.Checked = True And _displaySubMode = 1 And _selectedIndex = kr1 Then sr11 = sr11 & "Объемный вес материала подбетонки c учетом взвешивающего действия воды  Yп = " & Format(f(krgru, 83) - 1, "0.0##") & "т/м3" & vbNewLine
            End If
            ' A negative value shallower than hп submerges only part of the thickness, so the
            ' weight is averaged over hп. Example: Yп = 2.2, hп = 0.5, value -0.2 gives (2.2·0.2 +
            ' 1.2·0.3)/0.5 = 1.6. A negative value whose magnitude is at least hп leaves the full
            ' weight.
            If Val(skvaj.Text9.Text) < 0 And Math.Abs(Val(skvaj.Text9.Text)) < f(krgru, 82) Then
                qyp = (f(krgru, 83) * Math.Abs(Val(skvaj.Text9.Text)) + (f(krgru, 83) - 1) * (f(krgru, 82) - Math.Abs(Val(skvaj.Text9.Text)))) / f(krgru, 82)
                If krkf <> 0 And MenuItem09.Checked = True And _displaySubMode = 1 And _selectedIndex = kr1 Then sr11 = sr11 & "Объемный вес материала подбетонки c учетом взвешивающего действия воды  Yп = " & Format(qyp, "0.0##") & "т/м3" & vbNewLine
            End If
        End If
        ' Normative eccentricity ea along Aп, which is the reduced moment plus the horizontal
        ' force × (H + hп), divided by the total reduced vertical load. That load is the floor
        ' load qпол from LoadMenuItem times the area, plus (N + fndop)/fkp, plus the soil and
        ' underlay weights over the area. Example, with every coefficient equal to 1: M = 10 and a
        ' total load of 100 give ea = 0.1 м. Qgb2 on the next line is the same calculation for the
        ' B direction, using fkmb and fktb.
        Qga2 = (((_moment1 + fmadop) / fkm + _horizontalForce1 / fkt * (qh_tr + f(krgru, 82))) / (Val(LoadMenuItem.Text) / fkq * (qa2 + f(krgru, 84) * 2 / 1000) * (qb2 + f(krgru, 84) * 2 / 1000) + (_verticalForce + fndop) / fkp + qy_tr * qh1_tr * (qa2 + f(krgru, 84) * 2 / 1000) * (qb2 + f(krgru, 84) * 2 / 1000) + qyp * f(krgru, 82) * (qa2 + f(krgru, 84) * 2 / 1000) * (qb2 + f(krgru, 84) * 2 / 1000)))
        Qgb2 = (((_moment2 + fmbdop) / fkmb + _horizontalForce2 / fktb * (qh_tr + f(krgru, 82))) / (Val(LoadMenuItem.Text) / fkq * (qa2 + f(krgru, 84) * 2 / 1000) * (qb2 + f(krgru, 84) * 2 / 1000) + (_verticalForce + fndop) / fkp + qy_tr * qh1_tr * (qa2 + f(krgru, 84) * 2 / 1000) * (qb2 + f(krgru, 84) * 2 / 1000) + qyp * f(krgru, 82) * (qa2 + f(krgru, 84) * 2 / 1000) * (qb2 + f(krgru, 84) * 2 / 1000)))
        ' A negative eccentricity ends the calculation with code 22 when _checkIndex is 1, and
        ' with code 1 otherwise.
        If (Qga2 < 0 Or Qgb2 < 0) And _checkIndex = 1 Then
            kotv_trans = 22
            Exit Sub
        ElseIf Qga2 < 0 Or Qgb2 < 0 Then
            kotv_trans = 1
            Exit Sub
        End If
        ' Ca = Aп/2 − ea is the distance from the resultant to the edge; a negative value means
        ' the resultant falls outside the plan.
        Ea = (qb2 + f(krgru, 84) * 2 / 1000) / 2 - Qga2
        Eb = (qa2 + f(krgru, 84) * 2 / 1000) / 2 - Qgb2

        ' Design eccentricities (ear, ebr). These use unreduced loads (no fk divisors), and both
        ' the soil weight and the underlay weight are multiplied by 1.15. Ma and Mb hold lengths
        ' in metres, not moments.
        Dim Ma As Single = (_moment1 + fmadop + _horizontalForce1 * (qh_tr + f(krgru, 82))) / (Val(LoadMenuItem.Text) * (qa2 + f(krgru, 84) * 2 / 1000) * (qb2 + f(krgru, 84) * 2 / 1000) + (_verticalForce + fndop) + qy_tr * 1.15 * qh1_tr * (qa2 + f(krgru, 84) * 2 / 1000) * (qb2 + f(krgru, 84) * 2 / 1000) + qyp * 1.15 * f(krgru, 82) * (qa2 + f(krgru, 84) * 2 / 1000) * (qb2 + f(krgru, 84) * 2 / 1000))
        Dim Mb As Single = (_moment2 + fmbdop + _horizontalForce2 * (qh_tr + f(krgru, 82))) / (Val(LoadMenuItem.Text) * (qa2 + f(krgru, 84) * 2 / 1000) * (qb2 + f(krgru, 84) * 2 / 1000) + (_verticalForce + fndop) + qy_tr * 1.15 * qh1_tr * (qa2 + f(krgru, 84) * 2 / 1000) * (qb2 + f(krgru, 84) * 2 / 1000) + qyp * 1.15 * f(krgru, 82) * (qa2 + f(krgru, 84) * 2 / 1000) * (qb2 + f(krgru, 84) * 2 / 1000))

        ' The Then branch is empty on purpose. While reporting, this check is done again at the
        ' report lines for ear/Aп and ebr/Bп, so the text can explain the failure. Otherwise, when
        ' f(krgru, 37) is 9, either ratio above 1/6 exits with code 33. Example: Aп = 2.4 and ear
        ' = 0.45 give 0.1875 > 0.1667.
        If krkf <> 0 And MenuItem09.Checked = True And _displaySubMode = 1 And _selectedIndex = kr1 Then
        ElseIf (Ma / (qb2 + f(krgru, 84) * 2 / 1000) > 1 / 6 Or Mb / (qa2 + f(krgru, 84) * 2 / 1000) > 1 / 6) And f(krgru, 37) = 9 Then
            kotv_trans = 33
            Exit Sub
        End If


        ' The design-load counterpart of the negative-eccentricity exit above, with the same codes
        ' 22 and 1.
        If (Ma < 0 Or Mb < 0) And _checkIndex = 1 Then
            kotv_trans = 22
            Exit Sub
        ElseIf Ma < 0 Or Mb < 0 Then
            kotv_trans = 1
            Exit Sub
        End If


        Dim Ea0, Eb0 As Single
        ' Car and Cbr, the design-load edge distances, are used as the base of the triangular
        ' stress formulas below.
        Ea0 = (qb2 + f(krgru, 84) * 2 / 1000) / 2 - Ma
        Eb0 = (qa2 + f(krgru, 84) * 2 / 1000) / 2 - Mb

        ' As above, the report path skips this check and checks Ca/Cb and Car/Cbr itself, exiting
        ' with code 24. Without the report, any negative edge distance exits here.
        If krkf <> 0 And MenuItem09.Checked = True And _displaySubMode = 1 And _selectedIndex = kr1 Then
        ElseIf Ea < 0 Or Eb < 0 Or Ea0 < 0 Or Eb0 < 0 Then
            kotv_trans = 24
            Exit Sub
        End If


        ' Mode 0 gives corner stresses from the linear formula: P/area ± M_a·6/(Bп·Aп²) ±
        ' M_b·6/(Aп·Bп²). qg1p is the corner with both moment terms added, and qg2p the corner
        ' with both subtracted.
        If f(krgru, 56) = 0 Then
            qg1p = Val(LoadMenuItem.Text) / fkq + qy_tr * qh1_tr + qyp * f(krgru, 82) + (_verticalForce + fndop) / fkp / (qa2 + f(krgru, 84) * 2 / 1000) / (qb2 + f(krgru, 84) * 2 / 1000) + ((_moment1 + fmadop) / fkm + _horizontalForce1 / fkt * (qh_tr + f(krgru, 82))) * 6 / (qa2 + f(krgru, 84) * 2 / 1000) / (qb2 + f(krgru, 84) * 2 / 1000) / (qb2 + f(krgru, 84) * 2 / 1000) + ((_moment2 + fmbdop) / fkmb + _horizontalForce2 / fktb * (qh_tr + f(krgru, 82))) * 6 / (qa2 + f(krgru, 84) * 2 / 1000) / (qa2 + f(krgru, 84) * 2 / 1000) / (qb2 + f(krgru, 84) * 2 / 1000)
            qg2p = Val(LoadMenuItem.Text) / fkq + qy_tr * qh1_tr + qyp * f(krgru, 82) + (_verticalForce + fndop) / fkp / (qa2 + f(krgru, 84) * 2 / 1000) / (qb2 + f(krgru, 84) * 2 / 1000) - ((_moment1 + fmadop) / fkm + _horizontalForce1 / fkt * (qh_tr + f(krgru, 82))) * 6 / (qa2 + f(krgru, 84) * 2 / 1000) / (qb2 + f(krgru, 84) * 2 / 1000) / (qb2 + f(krgru, 84) * 2 / 1000) - ((_moment2 + fmbdop) / fkmb + _horizontalForce2 / fktb * (qh_tr + f(krgru, 82))) * 6 / (qa2 + f(krgru, 84) * 2 / 1000) / (qa2 + f(krgru, 84) * 2 / 1000) / (qb2 + f(krgru, 84) * 2 / 1000)
        End If
        ' Mode 1 shrinks the plan sizes used in the moment terms when the eccentricity exceeds
        ' 1/6. Example: Aп = 2, ea = 0.5 gives 0.25 > 1/6, Ca = 0.5 and Ak = 3·0.5 = 1.5.
        If f(krgru, 56) = 1 Then
            If Qga2 / (qb2 + f(krgru, 84) * 2 / 1000) <= 1 / 6 Then
                Cd = (qb2 + f(krgru, 84) * 2 / 1000)
            Else
                Cd = Ea * 3
            End If

            If Qgb2 / (qa2 + f(krgru, 84) * 2 / 1000) <= 1 / 6 Then
                Cf = (qa2 + f(krgru, 84) * 2 / 1000)
            Else
                Cf = Eb * 3
            End If

            ' Only the section-modulus terms use Ak (Cd) and Bk (Cf); the uniform term still
            ' divides by the full Aп·Bп.
            qg1p = Val(LoadMenuItem.Text) / fkq + qy_tr * qh1_tr + qyp * f(krgru, 82) + (_verticalForce + fndop) / fkp / (qa2 + f(krgru, 84) * 2 / 1000) / (qb2 + f(krgru, 84) * 2 / 1000) + ((_moment1 + fmadop) / fkm + _horizontalForce1 / fkt * (qh_tr + f(krgru, 82))) * 6 / Cf / Cd / Cd + ((_moment2 + fmbdop) / fkmb + _horizontalForce2 / fktb * (qh_tr + f(krgru, 82))) * 6 / Cf / Cf / Cd
            qg2p = Val(LoadMenuItem.Text) / fkq + qy_tr * qh1_tr + qyp * f(krgru, 82) + (_verticalForce + fndop) / fkp / (qa2 + f(krgru, 84) * 2 / 1000) / (qb2 + f(krgru, 84) * 2 / 1000) - ((_moment1 + fmadop) / fkm + _horizontalForce1 / fkt * (qh_tr + f(krgru, 82))) * 6 / Cf / Cd / Cd - ((_moment2 + fmbdop) / fkmb + _horizontalForce2 / fktb * (qh_tr + f(krgru, 82))) * 6 / Cf / Cf / Cd
        End If
        If f(krgru, 56) = 2 Then
            ' The shared qa_tr and qb_tr are overwritten with the underlay dimensions, with qa_tr
            ' set to Aп and qb_tr set to Bп. This is the reverse of how qa2 and qb2 were read, and
            ' the fields are not restored afterwards. The eccentricities are passed through qe0x,
            ' qe0y, qe0x_p and qe0y_p.
            qa_tr = qb2 + f(krgru, 84) * 2 / 1000 : qb_tr = qa2 + f(krgru, 84) * 2 / 1000
            qe0x = Qga2 : qe0y = Qgb2 : qe0x_p = Qga2 : qe0y_p = Qgb2

            ' rabinovich reports failure through a negative qg1_tr. The values -1, -2 and -3 map
            ' to codes 21, 22 and 23 when _checkIndex is 1; any negative value otherwise gives
            ' code 1.
            rabinovich()
            If qg1_tr = -1 And _checkIndex = 1 Then
                kotv_trans = 21
                Exit Sub
            ElseIf qg1_tr = -2 And _checkIndex = 1 Then
                kotv_trans = 22
                Exit Sub
            ElseIf qg1_tr = -3 And _checkIndex = 1 Then
                kotv_trans = 23
                Exit Sub
            ElseIf qg1_tr < 0 Then
                kotv_trans = 1
                Exit Sub
            End If

            ' qs1_tr scales the uniform base pressure to give the peak corner stress, shown as S1
            ' in the report. qg2p = -1 because this method produces no minimum corner value.
            qg1p = qs1_tr * (Val(LoadMenuItem.Text) / fkq + qy_tr * qh1_tr + qyp * f(krgru, 82) + (_verticalForce + fndop) / fkp / (qa2 + f(krgru, 84) * 2 / 1000) / (qb2 + f(krgru, 84) * 2 / 1000))
            qg2p = -1

            ' qg1_tr is used here as the F1 factor for the mean stress, printed in the mode-2
            ' report block.
            qgsred1 = qg1_tr * (Val(LoadMenuItem.Text) / fkq + qy_tr * qh1_tr + qyp * f(krgru, 82) + (_verticalForce + fndop) / fkp / (qa2 + f(krgru, 84) * 2 / 1000) / (qb2 + f(krgru, 84) * 2 / 1000))
        End If
        ' fish1 and fish2 use the lever arm H only, without hп. They serve only as zero/nonzero
        ' tests: both nonzero means bending about both axes.
        Dim fish2, fish1, qhz As Single
        fish1 = _moment1 + fmadop + _horizontalForce1 * qh_tr
        fish2 = _moment2 + fmbdop + _horizontalForce2 * qh_tr
        ' From here on, qa2 and qb2 hold the widened sizes Bп and Aп, and qhz = H + hп. qy and qh1
        ' are shared fields set from the _tr values.
        qa2 = qa2 + f(krgru, 84) * 2 / 1000 : qb2 = qb2 + f(krgru, 84) * 2 / 1000 : qy = qy_tr : qh1 = qh1_tr : qhz = qh_tr + f(krgru, 82)
        ' Design stresses along Aп. The trapezoidal formula is used when ear/Aп ≤ 1/6, and always
        ' in mode 0 with bending about both axes, even past 1/6.
        If Ma / qb2 <= 1 / 6 Or (fish2 <> 0 And fish1 <> 0 And f(krgru, 56) = 0) Then
            qgb1rp = Val(LoadMenuItem.Text) + qy * qh1 * 1.15 + qyp * f(krgru, 82) * 1.15 + (_verticalForce + fndop) / qa2 / qb2 + (_moment1 + fmadop + _horizontalForce1 * qhz) * 6 / qa2 / qb2 / qb2
            qgb2rp = Val(LoadMenuItem.Text) + qy * qh1 * 1.15 + qyp * f(krgru, 82) * 1.15 + (_verticalForce + fndop) / qa2 / qb2 - (_moment1 + fmadop + _horizontalForce1 * qhz) * 6 / qa2 / qb2 / qb2
        Else
            ' Triangular distribution: Gmax = 2·ΣN/(3·Bп·Car), and the minimum is the negative
            ' extrapolation −Gmax·(Aп − 3·Car)/(3·Car). Example: ΣN = 120, Bп = 2, Car = 0.5, Aп =
            ' 2 give Gmax = 80 and a minimum of −26.667.
            qgb1rp = 2 * (Val(LoadMenuItem.Text) * qa2 * qb2 + (_verticalForce + fndop) + (qy * qh1 * 1.15 + qyp * f(krgru, 82) * 1.15) * qa2 * qb2) / 3 / qa2 / Ea0
            qgb2rp = -qgb1rp * (qb2 - 3 * Ea0) / 3 / Ea0
            ' With bending about both axes in mode 1 or 2, the B side is computed separately
            ' below. Otherwise both B-side design stresses are set to half of the A-side peak.
            If fish2 <> 0 And fish1 <> 0 And f(krgru, 56) <> 0 Then
            Else
                qga1rp = qgb1rp / 2 : qga2rp = qga1rp
            End If
        End If
        ' The same choice between the trapezoidal and triangular formulas, for normative loads
        ' with the K coefficients applied. qgsredp receives the A-side mean stress.
        If Qga2 / qb2 <= 1 / 6 Or (fish2 <> 0 And fish1 <> 0 And f(krgru, 56) = 0) Then
            qgb1p = Val(LoadMenuItem.Text) / fkq + qy * qh1 + qyp * f(krgru, 82) + (_verticalForce + fndop) / fkp / qa2 / qb2 + ((_moment1 + fmadop) / fkm + _horizontalForce1 / fkt * qhz) * 6 / qa2 / qb2 / qb2
            qgb2p = Val(LoadMenuItem.Text) / fkq + qy * qh1 + qyp * f(krgru, 82) + (_verticalForce + fndop) / fkp / qa2 / qb2 - ((_moment1 + fmadop) / fkm + _horizontalForce1 / fkt * qhz) * 6 / qa2 / qb2 / qb2
            ' The mean is (max + min)/2 when the whole base is in compression, and max/2 when the
            ' minimum is zero or negative.
            If qgb2p > 0 Then qgsredp = (qgb1p + qgb2p) / 2
            If qgb2p <= 0 Then qgsredp = qgb1p / 2
        Else
            qgb1p = 2 * (Val(LoadMenuItem.Text) / fkq * qa2 * qb2 + (_verticalForce + fndop) / fkp + (qy * qh1 + qyp * f(krgru, 82)) * qa2 * qb2) / 3 / qa2 / Ea
            qgb2p = -qgb1p * (qb2 - 3 * Ea) / 3 / Ea
            qgsredp = qgb1p / 2
            qgsredz = qgb1p / 2
            If fish2 <> 0 And fish1 <> 0 And f(krgru, 56) <> 0 Then
            Else
                ' Without bending about both axes, the B side takes half of the A peak, and GoTo
                ' mmm skips every B-direction calculation below, both normative and design.
                qga1p = qgb1p / 2 : qga2p = qga1p : GoTo mmm
            End If
        End If
        ' Design stresses along Bп, mirroring the A-side block, with Bп and Aп swapping roles in
        ' the section modulus.
        If Mb / qa2 <= 1 / 6 Or (fish2 <> 0 And fish1 <> 0 And f(krgru, 56) = 0) Or Mb < 0 Or Ma < 0 Then
            qga1rp = Val(LoadMenuItem.Text) + qy * qh1 * 1.15 + qyp * f(krgru, 82) * 1.15 + (_verticalForce + fndop) / qa2 / qb2 + (_moment2 + fmbdop + _horizontalForce2 * qhz) * 6 / qa2 / qa2 / qb2
            qga2rp = Val(LoadMenuItem.Text) + qy * qh1 * 1.15 + qyp * f(krgru, 82) * 1.15 + (_verticalForce + fndop) / qa2 / qb2 - (_moment2 + fmbdop + _horizontalForce2 * qhz) * 6 / qa2 / qa2 / qb2
        Else
            qga1rp = 2 * (Val(LoadMenuItem.Text) * qa2 * qb2 + (_verticalForce + fndop) + (qy * qh1 * 1.15 + qyp * f(krgru, 82) * 1.15) * qa2 * qb2) / 3 / qb2 / Eb0
            qga2rp = -qga1rp * (qa2 - 3 * Eb0) / 3 / Eb0
            If fish2 <> 0 And fish1 <> 0 And f(krgru, 56) <> 0 Then
            Else
                ' Without bending about both axes, the A-side design stresses become half of the
                ' B-side peak, overwriting the values from the A-side block.
                qgb1rp = qga1rp / 2 : qgb2rp = qgb1rp
            End If
        End If
        ' The normative B side in the trapezoidal case also recomputes the linear design B-side
        ' stresses, replacing those from the block above.
        If Qgb2 / qa2 <= 1 / 6 Or (fish2 <> 0 And fish1 <> 0 And f(krgru, 56) = 0) Or Qgb2 < 0 Or Qga2 < 0 Then
            qga1p = Val(LoadMenuItem.Text) / fkq + qy * qh1 + qyp * f(krgru, 82) + (_verticalForce + fndop) / fkp / qa2 / qb2 + ((_moment2 + fmbdop) / fkmb + _horizontalForce2 / fktb * qhz) * 6 / qa2 / qa2 / qb2
            qga2p = Val(LoadMenuItem.Text) / fkq + qy * qh1 + qyp * f(krgru, 82) + (_verticalForce + fndop) / fkp / qa2 / qb2 - ((_moment2 + fmbdop) / fkmb + _horizontalForce2 / fktb * qhz) * 6 / qa2 / qa2 / qb2
            qga1rp = Val(LoadMenuItem.Text) + qy * qh1 * 1.15 + qyp * f(krgru, 82) * 1.15 + (_verticalForce + fndop) / qa2 / qb2 + (_moment2 + fmbdop + _horizontalForce2 * qhz) * 6 / qa2 / qa2 / qb2
            qga2rp = Val(LoadMenuItem.Text) + qy * qh1 * 1.15 + qyp * f(krgru, 82) * 1.15 + (_verticalForce + fndop) / qa2 / qb2 - (_moment2 + fmbdop + _horizontalForce2 * qhz) * 6 / qa2 / qa2 / qb2
            If qga2p > 0 Then qgsredz = (qga1p + qga2p) / 2
            If qga2p <= 0 Then qgsredz = qga1p / 2
            ' The governing mean stress qgsredp is the larger of the A-side and B-side means.
            If qgsredz > qgsredp Then qgsredp = qgsredz

        Else
            ' Triangular case for the B side, for both normative and design loads, using Cb (Eb)
            ' and Cbr (Eb0).
            qga1p = 2 * (Val(LoadMenuItem.Text) / fkq * qa2 * qb2 + (_verticalForce + fndop) / fkp + (qy * qh1 + qyp * f(krgru, 82)) * qa2 * qb2) / 3 / qb2 / Eb
            qga2p = -qga1p * (qa2 - 3 * Eb) / 3 / Eb
            qga1rp = 2 * (Val(LoadMenuItem.Text) * qa2 * qb2 + (_verticalForce + fndop) + (qy * qh1 * 1.15 + qyp * f(krgru, 82) * 1.15) * qa2 * qb2) / 3 / qb2 / Eb0
            qga2rp = -qga1rp * (qa2 - 3 * Eb0) / 3 / Eb0
            Qgg = qga1p / 2
            ' With bending about both axes, qgsredp keeps the larger of the current mean and Qgg.
            ' Otherwise the B-side value governs, and the A-side stresses are set to half of the
            ' B-side peak.
            If fish2 <> 0 And fish1 <> 0 And f(krgru, 56) <> 0 Then
                If Qgg > qgsredp Then qgsredp = Qgg
            Else
                qgsredp = qga1p / 2
                qgb1p = qga1p / 2 : qgb2p = qgb1p : qgb1rp = qga1rp / 2 : qgb2rp = qgb1rp
            End If
        End If
' All stress fields are set by this point; what follows only builds the report text.
mmm:

        If krkf <> 0 And MenuItem09.Checked = True And _displaySubMode = 1 And _selectedIndex = kr1 Then
            ' With no moment and no horizontal force in either direction, the load is centric, and
            ' a single maximum and minimum are reported for both sides.
            If _moment1 + fmadop = 0 And _horizontalForce1 = 0 And _moment2 + fmbdop = 0 And _horizontalForce2 = 0 Then
                sr11 = sr11 & "Напряжение под подбетонкой с учетом Yh1  и qпол от действия N (от нормативных нагрузок):" & vbNewLine
                sr11 = sr11 & "Gmax,aп = Gmax,bп = qпол/Kq+(Yh1*hz+Yп*hп)+N/(Кp*Aп*Вп) = " & Format(qg1p, "0.000") & "т/м2" & vbNewLine
                sr11 = sr11 & "Напряжение с учетом Yh1  и qпол от действия N (от расчетных нагрузок):" & vbNewLine
                sr11 = sr11 & "Gmax,arп = Gmax,brп = qпол+Yh1*hz*1.15+Yп*hп*1.15+N/(Aп*Вп) = " & Format(qgb1rp, "0.000") & "т/м2" & vbNewLine
                sr11 = sr11 & "Gmin,arп = Gmin,brп = qпол+Yh1*hz*1.15+Yп*hп*1.15+N/(Aп*Вп) = " & Format(qgb2rp, "0.000") & "т/м2" & vbNewLine
                sr11 = sr11 & "Среднее напряжение с учетом Yh1  и qпол от действия N (от нормативных нагрузок):" & vbNewLine
                sr11 = sr11 & "G,срп = " & Format(qgsredp, "0.000") & "т/м2" & vbNewLine

            Else
                If Qga2 >= 0 And Qgb2 >= 0 Then
                    sr11 = sr11 & "Вычисление эксцентриситетов от всех нормативных нагрузок" & vbNewLine
                    sr11 = sr11 & "Эксцентриситет нагрузки по подошве подбетонки при действии Ма :" & vbNewLine
                    sr11 = sr11 & "ea = (Ma/Km+Ta/Kt*(H+hп))/(qпол/Kq*Aп*Bп+N/Kp+(Yh1*hz+Yп*hп)*Aп*Bп) =  " & Format(Qga2, "0.000") & "м" & vbNewLine
                    sr11 = sr11 & "Эксцентриситет нагрузки по подошве подбетонки при действии Мb :" & vbNewLine
                    sr11 = sr11 & "eb = (Mb/Km+Tb/Kt*(H+hп))/(qпол/Kq*Aп*Bп+N/Kp+(Yh1*hz+Yп*hп)*Aп*Bп) =  " & Format(Qgb2, "0.000") & "м" & vbNewLine
                    sr11 = sr11 & "Расстояние от точки приложения равнодействующей до края подбетонки для Ма :" & vbNewLine
                    sr11 = sr11 & "Сa = Aп/2-ea =  " & Format(Ea, "0.000") & "м" & vbNewLine
                    sr11 = sr11 & "Расстояние от точки приложения равнодействующей до края подбетонки для Мb :" & vbNewLine
                    sr11 = sr11 & "Сb = Bп/2-eb =  " & Format(Eb, "0.000") & "м" & vbNewLine & vbNewLine

                    ' The report-path counterpart of the edge-distance exit, which was skipped
                    ' earlier. GoTo mm drops the rest of the report.
                    If Ea < 0 Or Eb < 0 Then
                        sr11 = sr11 & "Значение С < 0." & vbNewLine
                        kotv_trans = 24
                        GoTo mm
                    End If

                End If

                If Ma >= 0 And Mb >= 0 Then
                    sr11 = sr11 & "Вычисление эксцентриситетов от всех расчетных нагрузок" & vbNewLine
                    sr11 = sr11 & "Эксцентриситет нагрузки по подошве подбетонки при действии Ма :" & vbNewLine
                    sr11 = sr11 & "ear = (Ma+Ta*(H+hп))/(qпол*Aп*Bп+N/Kp+(Yh1*1.15*hz+Yп*1.15*hп)*Aп*Bп) =  " & Format(Ma, "0.000") & "м" & vbNewLine

                    sr11 = sr11 & "Эксцентриситет нагрузки по подошве подбетонки при действии Мb :" & vbNewLine
                    sr11 = sr11 & "ebr = (Mb+Tb*(H+hп))/(qпол*Aп*Bп+N/Kp+(Yh1*1.15*hz+Yп*1.15*hп)*Aп*Bп) =  " & Format(Mb, "0.000") & "м" & vbNewLine
                    sr11 = sr11 & "ear/Aп = " & Format(Ma / qb2, "0.000") & vbNewLine
                    sr11 = sr11 & "ebr/Bп = " & Format(Mb / qa2, "0.000") & vbNewLine & vbNewLine

                    ' The report-path counterpart of the 1/6 exit skipped earlier: the text states
                    ' that a zero minimum stress is required. It applies only when f(krgru, 37) is
                    ' 9.
                    If Ma / qb2 > 1 / 6 And f(krgru, 37) = 9 Then
                        sr11 = sr11 & "ear/Aп > 1/6 - не выполняются требования СП 43.13330.2012 пункт 9.3.32 (Gmin >= 0)" & vbNewLine
                        kotv_trans = 33
                        GoTo mm
                    End If

                    If Mb / qa2 > 1 / 6 And f(krgru, 37) = 9 Then
                        sr11 = sr11 & "ebr/Bп > 1/6 - не выполняются требования СП 43.13330.2012 пункт 9.3.32 (Gmin >= 0)" & vbNewLine
                        kotv_trans = 33
                        GoTo mm
                    End If
                    sr11 = sr11 & "Расстояние от точки приложения равнодействующей до края подбетонки для Ма :" & vbNewLine
                    sr11 = sr11 & "Сar = Aп/2-ear =  " & Format(Ea0, "0.000") & "м" & vbNewLine
                    sr11 = sr11 & "Расстояние от точки приложения равнодействующей до края подбетонки для Мb :" & vbNewLine
                    sr11 = sr11 & "Сbr = Bп/2-ebr =  " & Format(Eb0, "0.000") & "м" & vbNewLine & vbNewLine

                    ' The same report-path exit with code 24, for the design-load edge distances.
                    If Ea0 < 0 Or Eb0 < 0 Then
                        sr11 = sr11 & "Значение С < 0." & vbNewLine
                        kotv_trans = 24
                        GoTo mm
                    End If
                End If

                ' Prints the A-side design stresses. Which header is shown depends on whether the
                ' moment about the underlay base is positive or zero.
                If Ma / qb2 <= 1 / 6 And Mb / qa2 <= 1 / 6 Then
                    If (fish1 = 0 Or fish2 = 0) And Ma >= 0 And Mb >= 0 Then sr11 = sr11 & vbNewLine & "Значение ear/Aп <= 1/6" & vbNewLine & vbNewLine
                    If _moment1 + fmadop + _horizontalForce1 * qhz > 0 Then sr11 = sr11 & "Краевые напряжения с учетом Yh1  и qпол от действия N,Ма,Та (от всех расчетных нагрузок):" & vbNewLine
                    If _moment1 + fmadop + _horizontalForce1 * qhz = 0 Then sr11 = sr11 & "Среднее краевое напряжение с учетом Yh1  и qпол от действия N,Мb,Тb по стороне Ап (от всех расчетных нагрузок):" & vbNewLine
                    sr11 = sr11 & "Gmax,arп = qпол+Yh1*hz*1.15+Yп*hп*1.15+N/(Aп*Вп)+(Ма+Ta*(H+hп))*6/(Aп*Aп*Bп) = " & Format(qgb1rp, "0.000") & "т/м2" & vbNewLine
                    sr11 = sr11 & "Gmin,arп = qпол+Yh1*hz*1.15+Yп*hп*1.15+N/(Aп*Вп)-(Ма+Ta*(H+hп))*6/(Aп*Aп*Bп) = " & Format(qgb2rp, "0.000") & "т/м2" & vbNewLine
                Else

                    ' The triangular case prints the 2·ΣN/(3·Car·Bп) peak. When bending is about
                    ' one axis only, the B side is printed as halves, and GoTo jk1 skips the
                    ' regular B-side design printout.
                    If Ma / qb2 > 1 / 6 Then
                        sr11 = sr11 & vbNewLine & "Значение ear/Aп > 1/6" & vbNewLine & vbNewLine
                        sr11 = sr11 & "Краевые напряжения с учетом Yh1  и qпол от действия N,Ма,Та (от всех расчетных нагрузок):" & vbNewLine
                        sr11 = sr11 & "Gmax,arп = 2*(qпол*Aп*Bп+N+Yh1*1.15*hz*Aп*Bп)/(3*Car*Bп) = " & Format(qgb1rp, "0.000") & "т/м2" & vbNewLine

                        If fish2 <> 0 And fish1 <> 0 Then
                        Else
                            sr11 = sr11 & "Среднее краевое напряжение с учетом Yh1  и qпол от действия N,Мa,Тa по стороне Bп (от всех расчетных нагрузок):" & vbNewLine
                            sr11 = sr11 & "Gmax,brп = Gmax,arп/2 = " & Format(qga1rp, "0.000") & "т/м2" & vbNewLine
                            sr11 = sr11 & "Gmin,brп = Gmax,arп/2 = " & Format(qga2rp, "0.000") & "т/м2" & vbNewLine
                            GoTo jk1
                        End If
                    End If
                End If

                ' Prints the B-side design stresses, using the same choice as the A side, based on
                ' ebr/Bп.
                If Mb / qa2 <= 1 / 6 Then
                    If (fish1 = 0 Or fish2 = 0) And Ma >= 0 And Mb >= 0 Then sr11 = sr11 & vbNewLine & "Значение ebr/Bп <= 1/6" & vbNewLine & vbNewLine
                    If _moment2 + fmbdop + _horizontalForce2 * qhz > 0 Then sr11 = sr11 & "Краевые напряжения с учетом Yh1  и qпол от действия N,Мb,Тb (от всех расчетных нагрузок):" & vbNewLine
                    If _moment2 + fmbdop + _horizontalForce2 * qhz = 0 Then sr11 = sr11 & "Среднее краевое напряжение с учетом Yh1  и qпол от действия N,Мa,Тa по стороне Bп (от всех расчетных нагрузок):" & vbNewLine
                    sr11 = sr11 & "Gmax,brп = qпол+Yh1*hz*1.15+Yп*hп*1.15+N/(Aп*Вп)+(Мb+Tb*(H+hп))*6/(Aп*Bп*Bп) = " & Format(qga1rp, "0.000") & "т/м2" & vbNewLine
                    sr11 = sr11 & "Gmin,brп = qпол+Yh1*hz*1.15+Yп*hп*1.15+N/(Aп*Вп)-(Мb+Tb*(H+hп))*6/(Aп*Bп*Bп) = " & Format(qga2rp, "0.000") & "т/м2" & vbNewLine
                Else
                    sr11 = sr11 & vbNewLine & "Значение ebr/Bп > 1/6" & vbNewLine & vbNewLine
                    sr11 = sr11 & "Краевые напряжения с учетом Yh1  и qпол от действия N,Мb,Тb (от всех расчетных нагрузок):" & vbNewLine
                    sr11 = sr11 & "Gmax,brп = 2*(qпол*Aп*Bп+N+Yh1*1.15*hz*Aп*Bп)/(3*Cbr*Aп) = " & Format(qga1rp, "0.000") & "т/м2" & vbNewLine
                    If fish2 <> 0 And fish1 <> 0 Then
                    Else
                        sr11 = sr11 & "Среднее краевое напряжение с учетом Yh1  и qпол от действия N,Мb,Тb по стороне Ап (от всех расчетных нагрузок):" & vbNewLine
                        sr11 = sr11 & "Gmax,arп = Gmax,brп/2 = " & Format(qgb1rp, "0.000") & "т/м2" & vbNewLine
                        sr11 = sr11 & "Gmin,arп = Gmax,brп/2 = " & Format(qgb2rp, "0.000") & "т/м2" & vbNewLine
                    End If
                End If

' Normative-stress printout, which is also the jump target after the B-side halves were printed.
jk1:

                If Qga2 / qb2 <= 1 / 6 And Qgb2 / qa2 <= 1 / 6 Then
                    If (fish1 = 0 Or fish2 = 0) And Qga2 >= 0 And Qgb2 >= 0 Then sr11 = sr11 & vbNewLine & "Значение ea/Aп <= 1/6" & vbNewLine & vbNewLine
                    If _moment1 + fmadop + _horizontalForce1 * qhz > 0 Then sr11 = sr11 & "Краевые напряжения под подбетонкой с учетом Yh1  и qпол от действия N,Ма,Та (от всех нормативных нагрузок):" & vbNewLine
                    If _moment1 + fmadop + _horizontalForce1 * qhz = 0 Then sr11 = sr11 & "Среднее краевое напряжение с учетом Yh1  и qпол от действия N,Мb,Тb по стороне Ап (от всех нормативных нагрузок):" & vbNewLine
                    sr11 = sr11 & "Gmax,aп = qпол/Kq+(Yh1*hz+Yп*hп)+N/(Кp*Aп*Вп)+(Ма/Km+Ta/Kt*(H+hп))*6/(Aп*Aп*Bп) = " & Format(qgb1p, "0.000") & "т/м2" & vbNewLine
                    sr11 = sr11 & "Gmin,aп = qпол/Kq+(Yh1*hz+Yп*hп)+N/(Кp*Aп*Вп)-(Ма/Km+Ta/Kt*(H+hп))*6/(Aп*Aп*Bп) = " & Format(qgb2p, "0.000") & "т/м2" & vbNewLine & vbNewLine
                    ' Mode 2 leaves out these mean-stress lines because its own block prints the
                    ' F1-based mean.
                    If f(krgru, 56) <> 2 Then
                        If _moment1 + fmadop + _horizontalForce1 * qhz > 0 Then sr11 = sr11 & "Среднее напряжение с учетом Yh1  и qпол от действия N,Мa,Тa (от всех нормативных нагрузок):" & vbNewLine
                        If _moment1 + fmadop + _horizontalForce1 * qhz > 0 And qgb2p > 0 Then sr11 = sr11 & "G,ср = (Gmax,aп+Gmin,aп)/2 = " & Format((qgb1p + qgb2p) / 2, "0.000") & "т/м2" & vbNewLine & vbNewLine
                        If _moment1 + fmadop + _horizontalForce1 * qhz > 0 And qgb2p <= 0 Then sr11 = sr11 & "G,ср = (Gmax,aп)/2 = " & Format(qgb1p / 2, "0.000") & "т/м2" & vbNewLine & vbNewLine
                    End If
                Else
                    ' Normative triangular case on the A side. With bending about both axes, the A
                    ' mean comes from qgsredz; otherwise it comes from the governing qgsredp.
                    If Qga2 / qb2 > 1 / 6 Then
                        sr11 = sr11 & vbNewLine & "Значение ea/Aп > 1/6" & vbNewLine & vbNewLine
                        sr11 = sr11 & "Краевые напряжения под подбетонкой с учетом Yh1  и qпол от действия N,Ма,Та (от всех нормативных нагрузок):" & vbNewLine
                        sr11 = sr11 & "Gmax,aп = 2*(qпол*Aп*Bп/Kq+N/Kp+(Yh1*hz+Yп*hп)*Aп*Bп)/(3*Ca*Bп) = " & Format(qgb1p, "0.000") & "т/м2" & vbNewLine
                        If f(krgru, 56) <> 2 Then
                            sr11 = sr11 & "Среднее напряжение с учетом Yh1  и qпол от действия N,Мa,Тa (от всех нормативных нагрузок):" & vbNewLine
                            If fish1 <> 0 And fish2 <> 0 Then
                                sr11 = sr11 & "G,ср1п = Gmax,aп/2 = " & Format(qgsredz, "0.000") & "т/м2" & vbNewLine & vbNewLine
                            Else
                                sr11 = sr11 & "G,срп = Gmax,aп/2 = " & Format(qgsredp, "0.000") & "т/м2" & vbNewLine & vbNewLine
                            End If
                        End If
                        ' With one-axis bending, the B side is reported as equal to the mean, and
                        ' GoTo jk2 skips the B-side normative printout.
                        If fish2 <> 0 And fish1 <> 0 Then
                        Else
                            sr11 = sr11 & vbNewLine & "Среднее краевое напряжение с учетом Yh1  и qпол от действия N,Мa,Тa по стороне Bп (от всех нормативных нагрузок):" & vbNewLine
                            sr11 = sr11 & "Gmax,bп = G,срп = " & Format(qga1p, "0.000") & "т/м2" & vbNewLine
                            GoTo jk2
                        End If
                    End If
                End If

                ' Prints the B-side normative stresses. The header depends on whether the moment
                ' about the underlay base in that direction is positive or zero.
                If Qgb2 / qa2 <= 1 / 6 Then
                    If (fish1 = 0 Or fish2 = 0) And Qga2 >= 0 And Qgb2 >= 0 Then sr11 = sr11 & vbNewLine & "Значение eb/Bп <= 1/6" & vbNewLine & vbNewLine
                    If _moment2 + fmbdop + _horizontalForce2 * qhz > 0 Then sr11 = sr11 & vbNewLine & "Краевые напряжения под подбетонкой с учетом Yh1  и qпол от действия N,Мb,Тb (от всех нормативных нагрузок):" & vbNewLine
                    If _moment2 + fmbdop + _horizontalForce2 * qhz = 0 Then sr11 = sr11 & vbNewLine & "Среднее краевое напряжение с учетом Yh1  и qпол от действия N,Мa,Тa по стороне Bп (от всех нормативных нагрузок):" & vbNewLine
                    sr11 = sr11 & "Gmax,bп = qпол/Kq+(Yh1*hz+Yп*hп)+N/(Кp*Aп*Вп)+(Мb/Km+Tb/Kt*(H+hп))*6/(Aп*Bп*Bп) = " & Format(qga1p, "0.000") & "т/м2" & vbNewLine
                    sr11 = sr11 & "Gmin,bп = qпол/Kq+(Yh1*hz+Yп*hп)+N/(Кp*Aп*Вп)-(Мb/Km+Tb/Kt*(H+hп))*6/(Aп*Bп*Bп) = " & Format(qga2p, "0.000") & "т/м2" & vbNewLine & vbNewLine
                    If f(krgru, 56) <> 2 Then
                        If _moment2 + fmbdop + _horizontalForce2 * qhz > 0 Then sr11 = sr11 & "Среднее напряжение с учетом Yh1  и qпол от действия N,Мb,Тb (от нормативных нагрузок):" & vbNewLine
                        If _moment2 + fmbdop + _horizontalForce2 * qhz > 0 And qga2p > 0 Then sr11 = sr11 & "G,срп = (Gmax,b+Gmin,bп)/2 = " & Format((qga1p + qga2p) / 2, "0.000") & "т/м2" & vbNewLine & vbNewLine
                        If _moment2 + fmbdop + _horizontalForce2 * qhz > 0 And qga2p <= 0 Then sr11 = sr11 & "G,срп = (Gmax,bп)/2 = " & Format(qga1p / 2, "0.000") & "т/м2" & vbNewLine & vbNewLine
                    End If
                Else
                    sr11 = sr11 & vbNewLine & "Значение eb/Bп > 1/6" & vbNewLine & vbNewLine
                    sr11 = sr11 & "Краевые напряжения под подбетонкой с учетом Yh1  и qпол от действия N,Мb,Тb (от всех нормативных нагрузок):" & vbNewLine
                    sr11 = sr11 & "Gmax,bп = 2*(qпол*Aп*Bп/Kq+N/Kp+(Yh1*hz+Yп*hп)*Aп*Bп)/(3*Cb*Aп) = " & Format(qga1p, "0.000") & "т/м2" & vbNewLine
                    If f(krgru, 56) <> 2 Then
                        sr11 = sr11 & "Среднее напряжение с учетом Yh1  и qпол от действия N,Мb,Тb (от всех нормативных нагрузок):" & vbNewLine
                        ' With bending about both axes, the B-side mean printed is Qgg, which is
                        ' half of the B peak.
                        If fish1 <> 0 And fish2 <> 0 Then
                            sr11 = sr11 & "G,ср2п = Gmax,bп/2 = " & Format(Qgg, "0.000") & "т/м2" & vbNewLine & vbNewLine
                        Else
                            sr11 = sr11 & "G,срп = Gmax,bп/2 = " & Format(qgsredp, "0.000") & "т/м2" & vbNewLine & vbNewLine
                        End If
                    End If
                    If fish2 <> 0 And fish1 <> 0 Then
                    Else
                        sr11 = sr11 & vbNewLine & "Среднее краевое напряжение с учетом Yh1  и qпол от действия N,Мb,Тb по стороне Ап (от всех нормативных нагрузок):" & vbNewLine
                        sr11 = sr11 & "Gmax,aп = G,срп = " & Format(qgb1p, "0.000") & "т/м2" & vbNewLine
                    End If
                End If

' The corner-stress section follows; it is also the jump target after one-axis B-side halves were
' printed.
jk2:

                ' Corner stresses are reported only when the moments about the underlay base are
                ' positive in both directions. The method depends on mode 0, 1 or 2 in f(krgru,
                ' 56).
                If _moment1 + fmadop + _horizontalForce1 * qhz > 0 And _moment2 + fmbdop + _horizontalForce2 * qhz > 0 Then


                    If f(krgru, 56) = 0 Then
                        sr11 = sr11 & vbNewLine & "Угловое напряжение с учетом Yh1  и qпол от действия N,Ма,Та,Mb,Tb (от всех нормативных нагрузок):" & vbNewLine
                        sr11 = sr11 & "Gmaxп = qпол/Kq+Yh1*hz+Yп*hп+N/(Кp*Ап*Вп)+(Ма/Km+Ta/Kt*(H+hп))*6/(Aп*Aп*Bп)+(Мb/Km+Tb/Kt*(H+hп))*6/(Aп*Bп*Bп) = " & Format(qg1p, "0.000") & "т/м2" & vbNewLine
                        sr11 = sr11 & "Yzп = qпол/Kq+Yh1*hz+Yп*hп+N/(Кp*Ап*Вп)-(Ма/Km+Ta/Kt*(H+hп))*6/(Aп*Aп*Bп)-(Мb/Km+Tb/Kt*(H+hп))*6/(Aп*Bп*Bп) = " & Format(qg2p, "0.000") & "т/м2" & vbNewLine

                    End If
                    ' Mode 1 prints which plan sizes were used for Ak and Bk (the full size, or
                    ' 3·C) before printing the corner formula.
                    If f(krgru, 56) = 1 Then
                        sr11 = sr11 & vbNewLine
                        If Qga2 / qb2 <= 1 / 6 Then
                            sr11 = sr11 & "При ea/Aп <= 1/6 принимаем Ak = Aп" & vbNewLine

                        Else
                            sr11 = sr11 & "При ea/Aп > 1/6 принимаем Ak = 3*Ca = " & Format(Cd, "0.000") & "м" & vbNewLine

                        End If
                        If Qgb2 / qa2 <= 1 / 6 Then
                            sr11 = sr11 & "При eb/Bп <= 1/6 принимаем Bk = Bп" & vbNewLine

                        Else
                            sr11 = sr11 & "При eb/Bп > 1/6 принимаем Bk = 3*Cb = " & Format(Cf, "0.000") & "м" & vbNewLine

                        End If

                        sr11 = sr11 & "Угловое напряжение с учетом Yh1  и qпол от действия N,Ма,Та,Mb,Tb (от всех нормативных нагрузок):" & vbNewLine
                        sr11 = sr11 & "Gmaxп = qпол/Kq+Yh1*hz+Yп*hп+N/(Кp*Ап*Вп)+(Ма/Km+Ta/Kt*(H+hп))*6/(Ak*Ak*Bk)+(Мb/Km+Tb/Kt*(H+hп))*6/(Ak*Bk*Bk) = " & Format(qg1p, "0.000") & "т/м2" & vbNewLine
                        sr11 = sr11 & "Yzп = qпол/Kq+Yh1*hz+Yп*hп+N/(Кp*Ап*Вп)-(Ма/Km+Ta/Kt*(H+hп))*6/(Ak*Ak*Bk)-(Мb/Km+Tb/Kt*(H+hп))*6/(Ak*Bk*Bk) = " & Format(qg2p, "0.000") & "т/м2" & vbNewLine & vbNewLine & vbNewLine

                    End If
                    ' Mode 2 appends to the shared s_rabin and then copies all of it into sr11.
                    ' s_rabin is not cleared here, so any text it already held is carried along.
                    If f(krgru, 56) = 2 Then

                        s_rabin = s_rabin & "Угловое напряжение с учетом Yh1  и qпол от действия N,Ма,Та,Mb,Tb (от всех нормативных нагрузок):" & vbNewLine
                        s_rabin = s_rabin & "Gmaxп = S1*(qпол/Kq+Yh1*hz+Yп*hп+N/(Кp*Ап*Вп)) = " & Format(qg1p, "0.0####") & "т/м2" & vbNewLine
                        s_rabin = s_rabin & "Среднее напряжение с учетом Yh1  и qпол от действия N,Ма,Та,Mb,Tb (от всех нормативных нагрузок):" & vbNewLine
                        s_rabin = s_rabin & "Gсрп = F1*(qпол/Kq+Yh1*hz+Yп*hп+N/(Кp*Ап*Вп)) = " & Format(qgsred1, "0.0####") & "т/м2" & vbNewLine

                        sr11 = sr11 & vbNewLine & s_rabin
                    End If

                Else
                    ' When the moment about one axis is zero, the peak stress is taken from the
                    ' edge stress along the other axis.
                    sr11 = sr11 & vbNewLine
                    If _moment1 + fmadop + _horizontalForce1 * qhz = 0 Then sr11 = sr11 & "Принимаем Gmaxп = Gmax,bп" & vbNewLine & vbNewLine
                    If _moment2 + fmbdop + _horizontalForce2 * qhz = 0 Then sr11 = sr11 & "Принимаем Gmaxп = Gmax,aп" & vbNewLine & vbNewLine
                End If
            End If
        End If
' Jump target for the report-path exits; kotv_trans already holds the failure code at this point.
mm:
        qa2 = qa2 - f(krgru, 84) * 2 / 1000 : qb2 = qb2 - f(krgru, 84) * 2 / 1000

    End Sub

End Class
