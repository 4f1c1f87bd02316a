' Checks a reinforced concrete section for crack formation and, when cracks form, computes
' long-term and short-term crack widths. Whenever iris is 4 it also builds a Russian step-by-step
' report in srastre. The single procedure reads form-level state: loads, layer heights, widths,
' bar data, menu item texts and entries of f. It picks the section shape from sCommand, inapr,
' i_isvs and the MeterLoad values, then computes reduced-section properties and the cracking
' moment or force. If that check passes, it zeroes qkitr, qkitr1 and kpaptr and returns. Otherwise
' it works out steel stress, crack spacing and crack width first for long-term and then for
' short-term loads, stores the width-to-limit ratios (or -1 on a failed stress check) in qkitr and
' qkitr1, and counts at most one failure per call in kpaptr through the idlks flag.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class Fund
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Results leave only through the fields srastre, qkitr, qkitr1, kpaptr, idlks and _halfWidthB.
    ''' qbx and _sectionHeight are fields too, so a branch that does not assign them reuses whatever
    ''' earlier code left there. Divisions by fkk, fkp, dfg, hp or shp are Single arithmetic, so a
    ''' zero divisor gives an infinity or NaN rather than a runtime error.
    ''' </summary>
    Private Sub rastre()

        Dim acrc, kss, sl2, sl1, sl, pf, ms1v1, p_, eppl, hsh As Single
        Dim tgd As String
        ' Both gates run before srastre is cleared, so when the procedure leaves here the previous
        ' report text and result fields stay untouched. Menu item 5 must be checked for any
        ' calculation to run.
        If ModeMenuItems(5).Checked = False Then Exit Sub
        ' VB's And evaluates both sides. The calculation is skipped only when menu item 7 is
        ' unchecked and the column-35 entry of f for the current PedestalIndex equals 1.
        If ModeMenuItems(7).Checked = False And f(PedestalIndex, 35) = 1 Then Exit Sub
        ' idlks records whether this call has already added one to kpaptr. Every increment below
        ' first tests it, so one call counts at most one failure however many checks fail.
        idlks = 0
        ' Any runtime error raised from here on jumps to the handler at the end. The handler shows
        ' a message box and returns, leaving srastre and the result fields as far as they had been
        ' built.
        On Error GoTo 5667
        ' The report is rebuilt from scratch on every call that passes the gates above.
        srastre = ""
        Dim Ws, ls_, Abt, a1jg, zz, sgf, smt2, smt1, y As Single
        Dim fd, imu As Short
        Dim x, xx2, xpe, Ml, sm12, pa1, h2, hp, psp1, psz2, Wpl, phi6, shp, smt4, Mtcrc, Psp, dfg, srtd, Qtkrc, Qt As Single
        Dim qad As Single
        Dim tgd1 As String


        ' tgd1 is only a label appended to the section messages: i_isvs = 1 prints the upper mesh
        ' text, any other value the lower mesh text.
        If i_isvs = 1 Then
            tgd1 = "(верхняя сетка)"
        Else
            tgd1 = "(нижняя сетка)"
        End If

        ' Every report line in this procedure is appended only when iris is 4. With any other iris
        ' value the same numbers are computed but srastre stays empty.
        If iris = 4 Then srastre = srastre & vbCrLf & "*** Выполняем расчет на трещинообразование " & tgd & "***" & vbCrLf & vbCrLf

        If iris = 4 Then srastre = srastre & vbCrLf & "[Расчет железобетонного сечения на образование трещин согласно требований  СП63.13330.2018 п.8.2.4...8.2.14]" & vbCrLf & vbCrLf

        'расчет на трещинообразование=============================================
        Qt = _verticalForce * 1000
        ' Qt is the force the report prints in kg (Qt/1000 in т). For the "svaya" command a second
        ' force is read into Qtkrc. Any other command leaves Qtkrc at zero, and later conditions
        ' treat a zero Qtkrc as "no second force".
        If sCommand = "svaya" Then
            Qtkrc = _verticalForceDn * 1000
        Else
            Qtkrc = 0
        End If

        ' The smaller of the two forces is kept when the second one is nonzero. For example, Qt =
        ' 50000 and Qtkrc = 30000 leave Qt = 30000, and Qt = 50000 with Qtkrc = -10000 leaves Qt =
        ' -10000, which turns on the tension branches below.
        If Qtkrc < Qt And Qtkrc <> 0 Then Qt = Qtkrc
        ' srtd is printed as the ratio Ae and multiplies both bar areas wherever the reduced
        ' section is formed.
        srtd = 20000000! / f(PedestalIndex, 134)
        ' dfg and Psp use the area of a circle with pi taken as 3.1415. For example, qrkn = 5 and
        ' qrdn = 1.2 give 5 * 1.44 / 4 * 3.1415 = 5.655. dfg is reported as the tensioned area As
        ' and Psp as the compressed area As'.
        dfg = qrkn * qrdn ^ 2 / 4 * 3.1415
        Psp = qrkv * qrdv ^ 2 / 4 * 3.1415
        ' The moment is scaled by 100000 into the kg*cm figure the report prints. With an empty
        ' sCommand, MeterLoad1 replaces Moment as the source.
        Mtcrc = Moment * 100000
        If sCommand = "" Then Mtcrc = MeterLoad1 * 100000
        If sCommand = "" Then
            ' With an empty sCommand, the full-height section (3-3 for inapr 1, 6-6 for inapr 2)
            ' is used for the lower mesh when MeterLoad1 equals MeterLoad3. For the upper mesh it
            ' is used when column 95 of f is 10. Width then comes from ReinforcementArea1 and
            ' height is h1+h2+h3, both times 100.
            If (MeterLoad1 = MeterLoad3 And i_isvs = 0) Or (f(PedestalIndex, 95) = 10 And i_isvs = 1) Then
                qbx = ReinforcementArea1 * 100
                _sectionHeight = (_layerHeight1 + _layerHeight2 + _layerHeight3) * 100
                If iris = 4 And inapr = 1 And i_isvs = 0 Then srastre = srastre & "Расчет на трещинообразование производим по сечению 3-3 " & tgd1 & vbCrLf
                If iris = 4 And inapr = 2 And i_isvs = 0 Then srastre = srastre & "Расчет на трещинообразование производим по сечению 6-6 " & tgd1 & vbCrLf
                If iris = 4 And inapr = 1 And i_isvs = 1 And f(PedestalIndex, 95) = 10 Then srastre = srastre & "Расчет на трещинообразование производим по сечению 3-3 " & tgd1 & vbCrLf
                If iris = 4 And inapr = 2 And i_isvs = 1 And f(PedestalIndex, 95) = 10 Then srastre = srastre & "Расчет на трещинообразование производим по сечению 6-6 " & tgd1 & vbCrLf
            End If
            ' inapr chooses between the two plan directions. Direction 1 uses FoundationWidth and
            ' sections 1-1, 2-2, 3-3; direction 2 uses BaseWidth and sections 4-4, 5-5, 6-6.
            If inapr = 1 Then

                ' The single-layer section (1-1) is taken when MeterLoad1 differs from both
                ' MeterLoad2 and MeterLoad3 (lower mesh) or when column 95 is 12 (upper mesh). Its
                ' height is just _layerHeight1 * 100.
                If (MeterLoad1 <> MeterLoad2 And MeterLoad1 <> MeterLoad3 And i_isvs = 0) Or (f(PedestalIndex, 95) = 12 And i_isvs = 1) Then
                    qbx = FoundationWidth * 100
                    _sectionHeight = _layerHeight1 * 100
                    If iris = 4 And i_isvs = 0 Then srastre = srastre & "Расчет на трещинообразование производим по сечению 1-1 " & tgd1 & vbCrLf
                    If iris = 4 And i_isvs = 1 And f(PedestalIndex, 95) = 12 Then srastre = srastre & "Расчет на трещинообразование производим по сечению 1-1 " & tgd1 & vbCrLf
                End If

            Else

                ' Same single-layer choice as the branch above, but section 4-4 takes its width
                ' from BaseWidth.
                If (MeterLoad1 <> MeterLoad2 And MeterLoad1 <> MeterLoad3 And i_isvs = 0) Or (f(PedestalIndex, 95) = 12 And i_isvs = 1) Then
                    qbx = BaseWidth * 100
                    _sectionHeight = _layerHeight1 * 100
                    If iris = 4 And i_isvs = 0 Then srastre = srastre & "Расчет на трещинообразование производим по сечению 4-4 " & tgd1 & vbCrLf
                    If iris = 4 And i_isvs = 1 And f(PedestalIndex, 95) = 12 Then srastre = srastre & "Расчет на трещинообразование производим по сечению 4-4 " & tgd1 & vbCrLf
                End If

            End If
        End If
        If iris = 4 Then srastre = srastre & "Коэффициент приведения арматуры к бетону Ae = Es/Eb = " & Format(srtd, "0.0##") & vbCrLf
        If iris = 4 Then srastre = srastre & "Площадь растянутой арматуры Аs = " & Format(dfg, "0.0##") & "см2" & vbCrLf
        ' When the pile case has no moment and a negative (tensile) force, only As is reported,
        ' because the report treats As as given per face.
        If sCommand = "svaya" And Mtcrc = 0 And Qt < 0 Then
            If iris = 4 Then srastre = srastre & "Площадь As дана по одной грани" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Площадь сжатой арматуры Аs' = " & Format(Psp, "0.0##") & "см2" & vbCrLf
        End If
        ' Reduced area and static moment of a plain rectangle b*h with both bar areas weighted by
        ' srtd. Val(szsl)/10 is the cover distance a in the same units as h. The static moment is
        ' taken about the tensioned face, so the tensioned bars sit at a and the others at h - a.
        smt4 = _sectionHeight * qbx + dfg * srtd + Psp * srtd 'площадь приведенного сечения
        If i_isvs = 0 Then hsh = _sectionHeight ^ 2 / 2 * qbx + dfg * srtd * Val(szsl) / 10 + Psp * srtd * (_sectionHeight - Val(szsl) / 10)
        ' For the upper mesh the tensioned face is the other side, so As and As' swap places
        ' relative to the lower-mesh formula.
        If i_isvs = 1 Then hsh = _sectionHeight ^ 2 / 2 * qbx + Psp * srtd * Val(szsl) / 10 + dfg * srtd * (_sectionHeight - Val(szsl) / 10)
        ' The stepped two-layer section (2-2 or 5-5) replaces the rectangle values just computed.
        ' It applies with an empty sCommand when MeterLoad1 equals MeterLoad2 (lower mesh) or
        ' column 95 is 11 (upper mesh). qbx becomes the narrower step from ReinforcementArea2 and
        ' the height is h1+h2.
        If sCommand = "" And ((MeterLoad1 = MeterLoad2 And i_isvs = 0) Or (f(PedestalIndex, 95) = 11 And i_isvs = 1)) Then
            qbx = ReinforcementArea2 * 100
            _sectionHeight = (_layerHeight1 + _layerHeight2) * 100
            If iris = 4 And inapr = 1 Then srastre = srastre & "Расчет на трещинообразование производим по сечению 2-2 " & tgd1 & vbCrLf
            If iris = 4 And inapr = 2 Then srastre = srastre & "Расчет на трещинообразование производим по сечению 5-5 " & tgd1 & vbCrLf
            If i_isvs = 0 Then
                If inapr = 1 Then
                    ' Reduced area of the step: the wide slab B*h1 plus the narrow step qbx*h2,
                    ' plus both bar areas times srtd. All lengths are brought to the report's cm
                    ' units by the factors of 100.
                    smt4 = FoundationWidth * 100 * _layerHeight1 * 100 + qbx * _layerHeight2 * 100 + dfg * srtd + Psp * srtd
                    If iris = 4 Then srastre = srastre & "Площадь приведенного сечения (формула 8.126) Ared = B*h1+Всз*h2+Ae*As+Ae*As' =" & Format(smt4, "0.0##") & "см2" & vbCrLf
                    ' With the wide slab on the tensioned face, its moment is B*h1^2/2. The step
                    ' lies between h1 and h1+h2, so its moment is qbx*h2*(h1+h2/2), written as
                    ' qbx*h2*(2h1+h2)/2. As sits at a and As' at h1+h2-a.
                    hsh = (FoundationWidth * 100 * (_layerHeight1 * 100) ^ 2 + qbx * _layerHeight2 * 100 * (2 * _layerHeight1 * 100 + _layerHeight2 * 100)) / 2 + dfg * srtd * Val(szsl) / 10 + Psp * srtd * (_layerHeight1 * 100 + _layerHeight2 * 100 - Val(szsl) / 10)
                    If iris = 4 Then srastre = srastre & "Статический момент полного приведенного сечения относительно растянутой грани:" & vbCrLf
                    If iris = 4 Then srastre = srastre & "Sred = (B*h1*h1+Вcз*h2*(2*h1+h2))/2+Ae*As*а+Ae*As'*(h1+h2-a') =" & Format(hsh, "0.0##") & "см3" & vbCrLf
                    If iris = 4 Then srastre = srastre & "где B = " & Format(FoundationWidth, "0.0##") & "м, " & vbCrLf
                    If iris = 4 Then srastre = srastre & "где Bсз = " & Format(qbx / 100, "0.0##") & "м, " & vbCrLf
                Else
                    smt4 = BaseWidth * 100 * _layerHeight1 * 100 + qbx * _layerHeight2 * 100 + dfg * srtd + Psp * srtd
                    If iris = 4 Then srastre = srastre & "Площадь приведенного сечения (формула 8.126) Ared = A*h1+Асз*h2+Ae*As+Ae*As' =" & Format(smt4, "0.0##") & "см2" & vbCrLf
                    hsh = (BaseWidth * 100 * (_layerHeight1 * 100) ^ 2 + qbx * _layerHeight2 * 100 * (2 * _layerHeight1 * 100 + _layerHeight2 * 100)) / 2 + dfg * srtd * Val(szsl) / 10 + Psp * srtd * (_layerHeight1 * 100 + _layerHeight2 * 100 - Val(szsl) / 10)
                    If iris = 4 Then srastre = srastre & "Статический момент полного приведенного сечения относительно растянутой грани:" & vbCrLf
                    If iris = 4 Then srastre = srastre & "Sred = (A*h1*h1+Аcз*h2*(2*h1+h2))/2+Ae*As*а+Ae*As'*(h1+h2-a') =" & Format(hsh, "0.0##") & "см3" & vbCrLf
                    If iris = 4 Then srastre = srastre & "где A = " & Format(BaseWidth, "0.0##") & "м " & vbCrLf
                    If iris = 4 Then srastre = srastre & "где Асз = " & Format(qbx / 100, "0.0##") & "м " & vbCrLf
                End If
            Else
                If inapr = 1 Then
                    smt4 = FoundationWidth * 100 * _layerHeight1 * 100 + qbx * _layerHeight2 * 100 + dfg * srtd + Psp * srtd
                    If iris = 4 Then srastre = srastre & "Площадь приведенного сечения (формула 8.126) Ared = B*h1+Всз*h2+Ae*As+Ae*As' =" & Format(smt4, "0.0##") & "см2" & vbCrLf
                    ' For the upper mesh the narrow step is measured from the tensioned face
                    ' instead: qbx*h2^2/2 + B*h1*(h2+h1/2). The bar positions swap so that As' is
                    ' at a and As at h1+h2-a.
                    hsh = (qbx * (_layerHeight2 * 100) ^ 2 + FoundationWidth * 100 * _layerHeight1 * 100 * (2 * _layerHeight2 * 100 + _layerHeight1 * 100)) / 2 + Psp * srtd * Val(szsl) / 10 + dfg * srtd * (_layerHeight1 * 100 + _layerHeight2 * 100 - Val(szsl) / 10)
                    If iris = 4 Then srastre = srastre & "Статический момент полного приведенного сечения относительно растянутой грани:" & vbCrLf
                    If iris = 4 Then srastre = srastre & "Sred = (Bсз*h2*h2+В*h1*(2*h2+h1))/2+Ae*As'*а'+Ae*As*(h1+h2-a) =" & Format(hsh, "0.0##") & "см3" & vbCrLf
                    If iris = 4 Then srastre = srastre & "где B = " & Format(FoundationWidth, "0.0##") & "м, " & vbCrLf
                    If iris = 4 Then srastre = srastre & "где Bсз = " & Format(qbx / 100, "0.0##") & "м, " & vbCrLf
                Else
                    smt4 = BaseWidth * 100 * _layerHeight1 * 100 + qbx * _layerHeight2 * 100 + dfg * srtd + Psp * srtd
                    If iris = 4 Then srastre = srastre & "Площадь приведенного сечения (формула 8.126) Ared = A*h1+Асз*h2+Ae*As+Ae*As' =" & Format(smt4, "0.0##") & "см2" & vbCrLf
                    hsh = (qbx * (_layerHeight2 * 100) ^ 2 + BaseWidth * 100 * _layerHeight1 * 100 * (2 * _layerHeight2 * 100 + _layerHeight1 * 100)) / 2 + Psp * srtd * Val(szsl) / 10 + dfg * srtd * (_layerHeight1 * 100 + _layerHeight2 * 100 - Val(szsl) / 10)
                    If iris = 4 Then srastre = srastre & "Статический момент полного приведенного сечения относительно растянутой грани:" & vbCrLf
                    If iris = 4 Then srastre = srastre & "Sred = (Aсз*h2*h2+A*h1*(2*h2+h1))/2+Ae*As'*а'+Ae*As*(h1+h2-a) =" & Format(hsh, "0.0##") & "см3" & vbCrLf
                    If iris = 4 Then srastre = srastre & "где A = " & Format(BaseWidth, "0.0##") & "м " & vbCrLf
                    If iris = 4 Then srastre = srastre & "где Асз = " & Format(qbx / 100, "0.0##") & "м " & vbCrLf
                End If
            End If
        Else
            'Рассчет на трещинообразование======================================================================
            If i_isvs = 0 Then
                ' In the rectangular case this branch only prints: smt4 and hsh already hold the
                ' values computed before the stepped-section test.
                If iris = 4 Then srastre = srastre & "Площадь приведенного сечения (формула 8.126) Ared = b*h+Ae*As+Ae*As' =" & Format(smt4, "0.0##") & "см2" & vbCrLf
                If iris = 4 Then srastre = srastre & "Статический момент полного приведенного сечения относительно растянутой грани:" & vbCrLf
                If iris = 4 Then srastre = srastre & "Sred = b*h*h*0.5+Ae*As*а+Ae*As'*(h-a') =" & Format(hsh, "0.0##") & "см3" & vbCrLf
                ' The explanatory "где" line repeats the section-choice tests, so exactly the
                ' width and height label matching the chosen section is printed.
                If iris = 4 And sCommand = "" And inapr = 1 And MeterLoad1 <> MeterLoad2 And MeterLoad1 <> MeterLoad3 Then srastre = srastre & "где b = B = " & Format(qbx, "0.0##") & "см, h = h1 = " & Format(_sectionHeight, "0.0##") & "см   " & vbCrLf
                If iris = 4 And sCommand = "" And inapr = 1 And MeterLoad1 = MeterLoad3 Then srastre = srastre & "где b = Bсз = " & Format(qbx, "0.0##") & "cм   h = h1+h2+h3 = " & Format(_sectionHeight, "0.0##") & "cм   " & vbCrLf
                If iris = 4 And sCommand = "" And inapr = 2 And MeterLoad1 <> MeterLoad2 And MeterLoad1 <> MeterLoad3 Then srastre = srastre & "где b = A = " & Format(qbx, "0.0##") & "cм   h = h1 = " & Format(_sectionHeight, "0.0##") & "cм   " & vbCrLf
                If iris = 4 And sCommand = "" And inapr = 2 And MeterLoad1 = MeterLoad3 Then srastre = srastre & "где b = Aсз = " & Format(qbx, "0.0##") & "cм   h = h1+h2+h3 = " & Format(_sectionHeight, "0.0##") & "cм   " & vbCrLf
            Else
                If iris = 4 Then srastre = srastre & "Площадь приведенного сечения (формула 8.126) Ared = b*h+Ae*As+Ae*As' =" & Format(smt4, "0.0##") & "см2" & vbCrLf
                If iris = 4 Then srastre = srastre & "Статический момент полного приведенного сечения относительно растянутой грани:" & vbCrLf
                If iris = 4 Then srastre = srastre & "Sred = b*h*h*0.5+Ae*As'*а'+Ae*As*(h-a) =" & Format(hsh, "0.0##") & "см3" & vbCrLf
                If iris = 4 And sCommand = "" And inapr = 1 And f(PedestalIndex, 95) = 12 Then srastre = srastre & "где b = B = " & Format(qbx, "0.0##") & "см, h = h1 = " & Format(_sectionHeight, "0.0##") & "см   " & vbCrLf
                If iris = 4 And sCommand = "" And inapr = 1 And f(PedestalIndex, 95) = 10 Then srastre = srastre & "где b = Bсз = " & Format(qbx, "0.0##") & "cм   h = h1+h2+h3 = " & Format(_sectionHeight, "0.0##") & "cм   " & vbCrLf
                If iris = 4 And sCommand = "" And inapr = 2 And f(PedestalIndex, 95) = 12 Then srastre = srastre & "где b = A = " & Format(qbx, "0.0##") & "cм   h = h1 = " & Format(_sectionHeight, "0.0##") & "cм   " & vbCrLf
                If iris = 4 And sCommand = "" And inapr = 2 And f(PedestalIndex, 95) = 10 Then srastre = srastre & "где b = Aсз = " & Format(qbx, "0.0##") & "cм   h = h1+h2+h3 = " & Format(_sectionHeight, "0.0##") & "cм   " & vbCrLf
            End If
        End If
        ' Yt is the centroid distance from the tensioned face, found as static moment over area.
        ' For example, Sred = 22500 and Ared = 1000 give Yt = 22.5.
        If iris = 4 Then srastre = srastre & "Расстояние от наиболее растянутого волокна бетона до центра тяжести приведенного сечения:" & vbCrLf
        shp = hsh / smt4
        ' In the pile case with any axial force the centroid is taken at mid-height instead, as
        ' for symmetric reinforcement.
        If sCommand = "svaya" And Qt <> 0 Then
            shp = _sectionHeight / 2
            If iris = 4 Then srastre = srastre & "При симметричном армировании Yt = h/2 = " & Format(shp, "0.0##") & "см" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Yt = Sred/Ared = " & Format(shp, "0.0##") & "см" & vbCrLf
        End If
        ' For the stepped section, Ired uses the parallel-axis rule on each block. The slab
        ' centroid sits at h1/2 and the step centroid at h1+h2/2 from the tensioned face. These
        ' block terms use the unscaled dimensions and shp/100.
        If sCommand = "" And ((MeterLoad1 = MeterLoad2 And i_isvs = 0) Or (f(PedestalIndex, 95) = 11 And i_isvs = 1)) Then
            If i_isvs = 0 Then
                If inapr = 1 Then
                    phi6 = (FoundationWidth * _layerHeight1 ^ 3 + qbx / 100 * _layerHeight2 ^ 3) / 12 + FoundationWidth * _layerHeight1 * (shp / 100 - _layerHeight1 / 2) ^ 2 + qbx / 100 * _layerHeight2 * (_layerHeight2 / 2 + _layerHeight1 - shp / 100) ^ 2
                    ' The block terms were in unscaled units to the fourth power. Multiplying by
                    ' 100^4 = 1e8 brings them to the scaled cm units that the bar terms added next
                    ' already use.
                    phi6 = phi6 * 100000000.0#
                    phi6 = phi6 + (srtd * dfg * (shp - Val(szsl) / 10) ^ 2)
                    If iris = 4 Then srastre = srastre & "Момент инерции приведенного сечения относительно его центра тяжести (формула 8.125):" & vbCrLf
                    If iris = 4 Then srastre = srastre & "Ired = (B*h1*h1*h1+Врз*h2*h2*h2)/12+B*h1*(Yt-h1/2)*(Yt-h1/2)+Врз*h2*(h2/2+h1-Yt)*(h2/2+h1-Yt)+Ae*As*(Yt-а)^2" & vbCrLf
                    If iris = 4 Then srastre = srastre & "Ired = " & Format(phi6, "0.0##") & "см4" & vbCrLf
                Else
                    phi6 = (BaseWidth * _layerHeight1 ^ 3 + qbx / 100 * _layerHeight2 ^ 3) / 12 + BaseWidth * _layerHeight1 * (shp / 100 - _layerHeight1 / 2) ^ 2 + qbx / 100 * _layerHeight2 * (_layerHeight2 / 2 + _layerHeight1 - shp / 100) ^ 2
                    phi6 = phi6 * 100000000.0#
                    phi6 = phi6 + (srtd * dfg * (shp - Val(szsl) / 10) ^ 2)
                    If iris = 4 Then srastre = srastre & "Момент инерции приведенного сечения относительно его центра тяжести (формула 8.125):" & vbCrLf
                    If iris = 4 Then srastre = srastre & "Ired = (A*h1*h1*h1+Врз*h2*h2*h2)/12+A*h1*(Yt-h1/2)*(Yt-h1/2)+Врз*h2*(h2/2+h1-Yt)*(h2/2+h1-Yt)+Ae*As*(Yt-а)^2" & vbCrLf
                    If iris = 4 Then srastre = srastre & "Ired = " & Format(phi6, "0.0##") & "см4" & vbCrLf
                End If
            Else
                If inapr = 1 Then
                    phi6 = (FoundationWidth * _layerHeight1 ^ 3 + qbx / 100 * _layerHeight2 ^ 3) / 12 + FoundationWidth * _layerHeight1 * (shp / 100 - _layerHeight1 / 2) ^ 2 + qbx / 100 * _layerHeight2 * (_layerHeight2 / 2 + _layerHeight1 - shp / 100) ^ 2
                    phi6 = phi6 * 100000000.0#
                    ' The upper-mesh variant also adds the As' term at distance (h1+h2) - Yt - a
                    ' from the centroid. The lower-mesh variant above adds only the As term.
                    phi6 = phi6 + (srtd * dfg * (shp - Val(szsl) / 10) ^ 2) + (srtd * Psp * ((_layerHeight1 + _layerHeight2) * 100 - shp - Val(szsl) / 10) ^ 2)
                    If iris = 4 Then srastre = srastre & "Момент инерции приведенного сечения относительно его центра тяжести (формула 8.125):" & vbCrLf
                    If iris = 4 Then srastre = srastre & "Ired = (B*h1*h1*h1+Врз*h2*h2*h2)/12+B*h1*(Yt-h1/2)*(Yt-h1/2)+Врз*h2*(h2/2+h1-Yt)*(h2/2+h1-Yt)+Ae*As*(Yt-а)^2+Ae*As'*(h-Yt-a')^2" & vbCrLf
                    If iris = 4 Then srastre = srastre & "Ired = " & Format(phi6, "0.0##") & "см4" & vbCrLf
                Else
                    phi6 = (BaseWidth * _layerHeight1 ^ 3 + qbx / 100 * _layerHeight2 ^ 3) / 12 + BaseWidth * _layerHeight1 * (shp / 100 - _layerHeight1 / 2) ^ 2 + qbx / 100 * _layerHeight2 * (_layerHeight2 / 2 + _layerHeight1 - shp / 100) ^ 2
                    phi6 = phi6 * 100000000.0#
                    phi6 = phi6 + (srtd * dfg * (shp - Val(szsl) / 10) ^ 2) + (srtd * Psp * ((_layerHeight1 + _layerHeight2) * 100 - shp - Val(szsl) / 10) ^ 2)
                    If iris = 4 Then srastre = srastre & "Момент инерции приведенного сечения относительно его центра тяжести (формула 8.125):" & vbCrLf
                    If iris = 4 Then srastre = srastre & "Ired = (A*h1*h1*h1+Врз*h2*h2*h2)/12+A*h1*(Yt-h1/2)*(Yt-h1/2)+Врз*h2*(h2/2+h1-Yt)*(h2/2+h1-Yt)+Ae*As*(Yt-а)^2+Ae*As'*(h-Yt-a')^2" & vbCrLf
                    If iris = 4 Then srastre = srastre & "Ired = " & Format(phi6, "0.0##") & "см4" & vbCrLf
                End If
            End If
        Else
            'Проверка на трещинообразование
            phi6 = qbx * _sectionHeight ^ 3 / 12 + dfg * srtd * (shp - Val(szsl) / 10) ^ 2 + Psp * srtd * (_sectionHeight - shp - Val(szsl) / 10) ^ 2
            ' The rectangle case uses b*h^3/12 with no offset term, which equals the concrete's
            ' own inertia about Yt only when Yt = h/2. The As term sits at Yt - a and the As' term
            ' at h - Yt - a.
            If iris = 4 Then srastre = srastre & "Момент инерции приведенного сечения относительно его центра тяжести (формула 8.125):" & vbCrLf
            If iris = 4 Then srastre = srastre & "Ired = b*h*h*h/12+Ae*As*(Yt-а)^2+Ae*As'*(h-Yt-a')^2 =" & Format(phi6, "0.0##") & "см4" & vbCrLf
        End If
        ' fkk and fkp divide the design moment and force throughout the checks below to bring them
        ' to the values the report calls normative.
        If iris = 4 Then srastre = srastre & "Усредненный коэффициент приведения расчетного момента к нормативному Кk = " & Format(fkk, "0.0######") & vbCrLf
        If iris = 4 Then srastre = srastre & "Коэффициент приведения расчетной вертикальной нагрузки к нормативному Кp = " & Format(fkp, "0.0######") & vbCrLf
        ' Only in the pile case with both a force and a moment, the elastic section modulus W =
        ' Ired/Yt and the core distance W/Ared are computed. The core distance scales the
        ' axial-force contribution to the cracking moment.
        If sCommand = "svaya" And Qt <> 0 And Mtcrc <> 0 Then
            Wpl = phi6 / shp
            If iris = 4 Then srastre = srastre & "Момент сопротивления (формула 8.123) W = Ired/Yt =" & Format(Wpl, "0.0##") & "см3" & vbCrLf
            If iris = 4 Then srastre = srastre & "Расстояние от центра тяжести приведенного сечения элемента до ядровой точки (формула 4.6):" & vbCrLf
            eppl = Wpl / smt4
            If iris = 4 Then srastre = srastre & "eя = W/Ared =" & Format(eppl, "0.0##") & "см" & vbCrLf
        End If
        If sCommand = "svaya" And Qt <> 0 And Mtcrc <> 0 Then
            ' The plastic modulus is 1.3 times the elastic one. Mcrc adds the normative force
            ' times the core distance to Wpl times the column-133 entry of f divided by 10; the
            ' report prints that entry as Rbt,ser.
            psz2 = 1.3 * phi6 / shp
            If iris = 4 Then srastre = srastre & "Момент сопротивления (формула 8.122) Wpl = 1.3*Ired/Yt =" & Format(psz2, "0.0##") & "см3" & vbCrLf
            p_ = psz2 * f(PedestalIndex, 133) / 10 + (Qt / fkp) * eppl
            If iris = 4 Then srastre = srastre & "Момент образования трещин с учетом неупругих деформаций растянутого бетона (формула 8.121):" & vbCrLf
            If iris = 4 Then srastre = srastre & "Mcrc = Wpl*Rbt,ser+N/Kp*eя = " & Format(p_, "0.0##") & "кг*см" & vbCrLf
        End If
        ' In pure tension (pile case, no moment, negative force), cracking is judged by a force
        ' rather than a moment. ms1v1 is b*h times the same column-133 value over 10, plus
        ' 200*As/notn.
        If sCommand = "svaya" And Qt < 0 And Mtcrc = 0 Then
            psz2 = 1.3 * phi6 / shp
            If iris = 4 Then srastre = srastre & "Момент сопротивления (формула 8.122) Wpl = 1.3*Ired/Yt =" & Format(psz2, "0.0##") & "см3" & vbCrLf
            ms1v1 = _sectionHeight * qbx * f(PedestalIndex, 133) / 10 + 200 * dfg / notn
            If iris = 4 Then srastre = srastre & "Продольная сила образования трещин с учетом неупругих деформаций растянутого бетона :" & vbCrLf
            If iris = 4 Then srastre = srastre & "Ncrc = b*h*Rbt,ser+200*As/Ks = " & Format(ms1v1 / 1000, "0.0##") & "т" & vbCrLf
            If iris = 4 Then srastre = srastre & "Значение Ks смотрите выше по тексту в расчете подколонника" & vbCrLf
        End If
        ' For every non-pile command, or a pile case with neither force, Mcrc is just Wpl times
        ' the column-133 value over 10. For example, Wpl = 20000 and a value of 10 give p_ =
        ' 20000.
        If sCommand <> "svaya" Or (sCommand = "svaya" And Qt = 0 And Qtkrc = 0) Then
            psz2 = 1.3 * phi6 / shp
            If iris = 4 Then srastre = srastre & "Момент сопротивления (формула 8.122) Wpl = 1.3*Ired/Yt =" & Format(psz2, "0.0##") & "см3" & vbCrLf
            p_ = psz2 * f(PedestalIndex, 133) / 10
            If iris = 4 Then srastre = srastre & "Момент образования трещин с учетом неупругих деформаций растянутого бетона (формула 8.121):" & vbCrLf
            If iris = 4 Then srastre = srastre & "Mcrc = Wpl*Rbt,ser = " & Format(p_, "0.0##") & "кг*см" & vbCrLf
        End If
        If iris = 4 Then srastre = srastre & "Расчетный момент М = " & Format(Mtcrc, "0.0") & "кг*см" & vbCrLf
        ' Pure tension compares |Qt|/fkp with ms1v1. All other cases compare Mtcrc/fkk with p_.
        If sCommand = "svaya" And Mtcrc = 0 And Qt < 0 Then
            If iris = 4 Then srastre = srastre & "Расчетное растягивающее усилие N = " & Format(Qt / 1000, "0.0") & "т" & vbCrLf
            If iris = 4 Then srastre = srastre & "Проверяем условие (8.117) Ncrc > |N|/Кp = " & Format(Math.Abs(Qt / fkp) / 1000, "0.0") & "т" & vbCrLf
            ' Passing, or a zero force, means no crack-width calculation is needed. The three
            ' result fields are zeroed and the procedure returns before either width section.
            If Math.Abs(Qt) / fkp < ms1v1 Or Qt = 0 Then
                If iris = 4 Then srastre = srastre & "Условие выполняется - расчет по раскрытию трещин не требуется" & vbCrLf
                qkitr = 0
                qkitr1 = 0
                kpaptr = 0
                Exit Sub
            Else
                If iris = 4 Then srastre = srastre & "Неравенство не выполняется - требуется расчет по раскрытию трещин" & vbCrLf
            End If
        Else
            If iris = 4 Then srastre = srastre & "Проверяем условие (8.116) Mcrc > М/Кk = " & Format(Mtcrc / fkk, "0.0") & "кг*см" & vbCrLf
            ' Passing needs Mtcrc/fkk strictly below Mcrc, or a zero moment. For example, Mtcrc =
            ' 1000000 and fkk = 1.15 give 869565, so any p_ above that skips the width
            ' calculation.
            If Mtcrc / fkk < p_ Or Mtcrc = 0 Then
                If iris = 4 Then srastre = srastre & "Условие выполняется - расчет по раскрытию трещин не требуется" & vbCrLf
                qkitr = 0
                qkitr1 = 0
                kpaptr = 0
                Exit Sub
            Else
                If iris = 4 Then srastre = srastre & "Неравенство не выполняется - требуется расчет по раскрытию трещин" & vbCrLf
            End If
        End If

4056:
        ' From here on the long-term crack width is computed. This point is only reached when the
        ' cracking check above failed.
        If iris = 4 Then srastre = srastre & vbCrLf & "[Расчет железобетонного сечения по определению ширины продолжительного раскрытия трещин, нормальных к продольной оси элемента согласно требований СП63.13330.2018 п.8.2.15...8.2.18]" & vbCrLf & vbCrLf
        ' psp1 is the part of the moment not covered by nm1 and is printed as the short-term
        ' moment. For example, Mtcrc = 1000000 and nm1 = 0.7 give psp1 = 300000, leaving 700000 as
        ' the long-term part. A negative result is clamped to zero.
        psp1 = Mtcrc - Mtcrc * nm1

        If psp1 < 0 Then psp1 = 0

        If iris = 4 Then srastre = srastre & "Момент от действия нормативных продолжительных и постоянных нагрузок Ml = " & Format((Mtcrc - psp1) / fkk, "0.0##") & "кг*см" & vbCrLf
        If iris = 4 And sCommand <> "" Then srastre = srastre & "Вертикальная сила от действия нормативных продолжительных и постоянных нагрузок Nl = " & Format(Qt * _stiffnessVn / fkp, "0.0##") & "кг" & vbCrLf
        If iris = 4 And sCommand <> "" Then srastre = srastre & "Вертикальная сила от действия всех нормативных нагрузок Nn = " & Format(Qt / fkp, "0.0##") & "кг" & vbCrLf
        ' h0 = h - a is the working depth. h2 holds a copy that the pile-case eccentricity and
        ' stress formulas use.
        hp = _sectionHeight - Val(szsl) / 10 'рабочая высота сечения
        h2 = hp
        If iris = 4 Then srastre = srastre & "Рабочая высота сечения h0 = h-a =" & Format(hp, "0.0#") & "см" & vbCrLf
        ' pa1 is printed as the ratio 30000/Rb,ser built from the column-132 entry of f. It scales
        ' the reinforcement ratio for the table lookups below.
        pa1 = 30000! / f(PedestalIndex, 132)
        If iris = 4 Then srastre = srastre & "Коэффициент приведения арматуры к бетону As1 = 30000/Rb,ser = " & Format(pa1, "0.0##") & vbCrLf
        ' sm12 = As*pa1/(b*h0). For example, As = 5.655, pa1 = 7, h0 = 45 and b = 100 give about
        ' 0.0088.
        sm12 = dfg * pa1 / hp / qbx
        If iris = 4 Then srastre = srastre & "Значение Ms*As1 = As*As1/(b*h0) = " & Format(sm12, "0.0##") & vbCrLf
        ' In the pile case with an axial force, three steel stresses are found: sl from the
        ' long-term force and moment, sl1 at the cracking moment or force, and sl2 from all loads.
        ' Each of the eccentricity-based ones uses a table lookup for pf.
        If sCommand = "svaya" And Qt <> 0 Then

            ' Eccentricity of the long-term force: long-term moment over |Qt|*_stiffnessVn, plus
            ' half the distance h0 - a. The report prints _stiffnessVn times the force as Nl.
            Ml = (Mtcrc - psp1) / Math.Abs(Qt) / _stiffnessVn + (h2 - Val(szsl) / 10) / 2 ' эксцентриситет приложения силы
            If iris = 4 Then srastre = srastre & "Определяем напряжение в растянутой арматуре при действии нормативных продолжительных нагрузок" & vbCrLf
            If iris = 4 Then srastre = srastre & "Эксцентриситет e = Ml/Nl+(h0-a')/2 = " & Format(Ml, "0.0#") & "см" & vbCrLf
            xpe = Ml / hp
            If iris = 4 And Qt > 0 Then srastre = srastre & "Значение e/h0 = " & Format(xpe, "0.0#") & vbCrLf
            xx2 = sm12
            ' The lookup inputs are clamped to the table's range: the reinforcement ratio to
            ' 0.01..0.4 and e/h0 to 0.8..4. For example, e/h0 = 5.2 is looked up as 4.
            If xx2 < 0.01 Then xx2 = 0.01
            If xx2 > 0.4 Then xx2 = 0.4
            x = xpe
            If x < 0.8 Then x = 0.8
            If x > 4 Then x = 4
            ' Bilinear interpolation in qeh0: column 1 of rows imu and imu+1 brackets x, and row 0
            ' of columns fd and fd+1 brackets xx2. For example, if those row keys were 1 and 2, x
            ' = 1.5 gives y = 0.5 and smt1 lands halfway between the two column-fd values. If no
            ' cell matches, pf keeps its earlier value, which on the first lookup is zero.
            For imu = 1 To 6
                If x <= qeh0(imu + 1, 1) Then
                    For fd = 2 To 5
                        If xx2 <= qeh0(0, fd + 1) Then
                            'Цикл по x от imu до imu+1
                            y = (x - qeh0(imu, 1)) / (qeh0(imu + 1, 1) - qeh0(imu, 1))
                            smt1 = (qeh0(imu + 1, fd) - qeh0(imu, fd)) * y + qeh0(imu, fd)
                            smt2 = (qeh0(imu + 1, fd + 1) - qeh0(imu, fd + 1)) * y + qeh0(imu, fd + 1)
                            'Цикл по xx2 от fd до fd+1
                            y = (xx2 - qeh0(0, fd)) / (qeh0(0, fd + 1) - qeh0(0, fd))
                            pf = smt1 + (smt2 - smt1) * y
                            GoTo 5467
                        End If
5423:
                    Next fd
                End If
544:
            Next imu
5467:
            ' For a compressive force, the long-term stress is Nl*e*pf/(As*h0) with Nl =
            ' Qt*_stiffnessVn/fkp.
            If Qt > 0 Then
                If iris = 4 Then srastre = srastre & "Значение Фcrc = " & Format(pf, "0.0###") & vbCrLf
                sl = Ml * Qt * _stiffnessVn / fkp * pf / dfg / h2
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gsl = Nl*e*Фcrc/As/h0 = " & Format(sl, "0.0##") & "кг/см2" & vbCrLf
            End If
            ' For tension with a moment, the table factor is not used. The lever arm becomes h0
            ' minus a second cover distance read from ZsavoMenuItem and divided by 10.
            If Qt < 0 And Mtcrc <> 0 Then
                sl = Math.Abs(Qt) * _stiffnessVn / fkp * Ml / dfg / (hp - Val(ZsavoMenuItem.Text) / 10)
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gsl = |Nl|*e/As/(h0-a1) = " & Format(sl, "0.0##") & "кг/см2" & vbCrLf
            End If
            ' For pure tension, the stress is the long-term force times notn spread over As.
            If Qt < 0 And Mtcrc = 0 Then
                sl = Math.Abs(Qt) * _stiffnessVn / fkp * notn / dfg
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gsl = |Nl|*Ks/As = " & Format(sl, "0.0##") & "кг/см2" & vbCrLf
                If iris = 4 Then srastre = srastre & "Значение Ks смотрите выше по тексту в расчете подколонника" & vbCrLf
            End If

            ' Eccentricity at cracking: |Mcrc| divided by the normative force |Qt|/fkp, plus the
            ' same half-distance term.
            Ml = Math.Abs(p_) / Math.Abs(Qt) * fkp + (h2 - Val(szsl) / 10) / 2 'эксцентриситет приложения силы

            If iris = 4 And Mtcrc <> 0 Then srastre = srastre & "Определяем напряжение в растянутой арматуре при действии Mcrc" & vbCrLf
            If iris = 4 And Qt < 0 And Mtcrc = 0 Then srastre = srastre & "Определяем напряжение в растянутой арматуре при действии Ncrc" & vbCrLf
            If iris = 4 And Mtcrc <> 0 Then srastre = srastre & "Эксцентриситет e = Mcrc/Nn+(h0-a')/2 = " & Format(Ml, "0.0#") & "см" & vbCrLf
            xpe = Ml / hp
            If iris = 4 And Qt > 0 Then srastre = srastre & "Значение e/h0 = " & Format(xpe, "0.0#") & vbCrLf
            xx2 = sm12
            If xx2 < 0.01 Then xx2 = 0.01
            If xx2 > 0.4 Then xx2 = 0.4
            x = xpe
            If x < 0.8 Then x = 0.8
            If x > 4 Then x = 4
            For imu = 1 To 6
                If x <= qeh0(imu + 1, 1) Then
                    For fd = 2 To 5
                        If xx2 <= qeh0(0, fd + 1) Then
                            'Цикл по x от imu до imu+1
                            y = (x - qeh0(imu, 1)) / (qeh0(imu + 1, 1) - qeh0(imu, 1))
                            smt1 = (qeh0(imu + 1, fd) - qeh0(imu, fd)) * y + qeh0(imu, fd)
                            smt2 = (qeh0(imu + 1, fd + 1) - qeh0(imu, fd + 1)) * y + qeh0(imu, fd + 1)
                            'Цикл по xx2 от fd до fd+1
                            y = (xx2 - qeh0(0, fd)) / (qeh0(0, fd + 1) - qeh0(0, fd))
                            pf = smt1 + (smt2 - smt1) * y
                            GoTo 5466
                        End If
5422:
                    Next fd
                End If
543:
            Next imu
5466:
            If Qt > 0 Then
                If iris = 4 Then srastre = srastre & "Значение Фcrc = " & Format(pf, "0.0###") & vbCrLf
                ' sl1 is the steel stress at the cracking moment. The crack-spacing factor below
                ' compares it with sl, and the short-term width formula compares it with sl2.
                sl1 = Ml * Qt / fkp * pf / dfg / hp
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gs,crc = Nn*e*Фcrc/As/h0 = " & Format(sl1, "0.0##") & "кг/см2" & vbCrLf
            End If
            If Qt < 0 And Mtcrc <> 0 Then
                sl1 = Math.Abs(Qt) / fkp * Ml / dfg / (hp - Val(ZsavoMenuItem.Text) / 10)
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gs,crc = |Nn|*e/As/(h0-a1) = " & Format(sl1, "0.0##") & "кг/см2" & vbCrLf
            End If
            If Qt < 0 And Mtcrc = 0 Then
                ' In pure tension the cracking force ms1v1 times notn over As gives the stress at
                ' crack formation.
                sl1 = ms1v1 * notn / dfg
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gs,crc = Ncrc*Ks/As = " & Format(sl1, "0.0##") & "кг/см2" & vbCrLf
            End If
            ' Eccentricity under all loads uses the full Mtcrc over |Qt|, with no fkk or fkp
            ' factor, plus the half-distance term.
            Ml = Mtcrc / Math.Abs(Qt) + (h2 - Val(szsl) / 10) / 2 'эксцентриситет приложения силы
            If iris = 4 Then srastre = srastre & "Определяем напряжение в растянутой арматуре при действии всех нормативных нагрузок" & vbCrLf
            If iris = 4 Then srastre = srastre & "Эксцентриситет e = M/Kk/Nn+(h0-a')/2 = " & Format(Ml, "0.0#") & "см" & vbCrLf
            xpe = Ml / hp
            If iris = 4 And Qt > 0 Then srastre = srastre & "Значение e/h0 = " & Format(xpe, "0.0#") & vbCrLf
            xx2 = sm12
            If xx2 < 0.01 Then xx2 = 0.01
            If xx2 > 0.4 Then xx2 = 0.4
            x = xpe
            If x < 0.8 Then x = 0.8
            If x > 4 Then x = 4
            For imu = 1 To 6
                If x <= qeh0(imu + 1, 1) Then
                    For fd = 2 To 5
                        If xx2 <= qeh0(0, fd + 1) Then
                            'Цикл по x от imu до imu+1
                            y = (x - qeh0(imu, 1)) / (qeh0(imu + 1, 1) - qeh0(imu, 1))
                            smt1 = (qeh0(imu + 1, fd) - qeh0(imu, fd)) * y + qeh0(imu, fd)
                            smt2 = (qeh0(imu + 1, fd + 1) - qeh0(imu, fd + 1)) * y + qeh0(imu, fd + 1)
                            'Цикл по xx2 от fd до fd+1
                            y = (xx2 - qeh0(0, fd)) / (qeh0(0, fd + 1) - qeh0(0, fd))
                            pf = smt1 + (smt2 - smt1) * y
                            GoTo 5465
                        End If
5421:
                    Next fd
                End If
542:
            Next imu
5465:
            If Qt > 0 Then
                If iris = 4 Then srastre = srastre & "Значение Фcrc = " & Format(pf, "0.0###") & vbCrLf
                ' sl2 is the all-load stress that the Rs,ser check below tests.
                sl2 = Ml * Qt / fkp * pf / dfg / hp
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gs = Nn*e*Фcrc/As/h0 = " & Format(sl2, "0.0##") & "кг/см2" & vbCrLf
            End If
            If Qt < 0 And Mtcrc <> 0 Then
                sl2 = Math.Abs(Qt) / fkp * Ml / dfg / (hp - Val(ZsavoMenuItem.Text) / 10)
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gs = |Nn|*e/As/(h0-a1) = " & Format(sl2, "0.0##") & "кг/см2" & vbCrLf
            End If
            If Qt < 0 And Mtcrc = 0 Then
                sl2 = Math.Abs(Qt) / fkp * notn / dfg
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gs = |Nn|*Ks/As = " & Format(sl2, "0.0##") & "кг/см2" & vbCrLf
            End If
        Else
            ' Outside the pile case the stress comes from a lever-arm coefficient instead of a
            ' lookup. The compressed-steel ratio is written into the field _halfWidthB, so code
            ' reading that field after this call sees this ratio.
            _halfWidthB = Psp * pa1 / hp / qbx 'значения y
            If iris = 4 Then srastre = srastre & "Значение Y = As'*As1/(b*h0) = " & Format(_halfWidthB, "0.0##") & vbCrLf
            ' sgf = 2a/h0 selects between the two coefficient curves in each band of the
            ' compressed-steel ratio.
            sgf = 2 * Val(szsl) / 10 / hp
            If iris = 4 Then srastre = srastre & "Значение б = 2*a'/h0 = " & Format(sgf, "0.0##") & vbCrLf
            ' Piecewise-linear coefficient for little compressed steel. For example, sm12 = 0.075
            ' falls in the second band: 0.905 - 0.03 * 0.025 / 0.05 = 0.89.
            If _halfWidthB < 0.2 Then
                If sm12 <= 0.05 Then kss = 0.96 - 0.055 * (sm12 - 0) / 0.05
                If sm12 > 0.05 And sm12 <= 0.1 Then kss = 0.905 - 0.03 * (sm12 - 0.05) / 0.05
                If sm12 > 0.1 And sm12 <= 0.2 Then kss = 0.875 - 0.035 * (sm12 - 0.1) / 0.1
                If sm12 > 0.2 And sm12 <= 0.4 Then kss = 0.84 - 0.035 * (sm12 - 0.2) / 0.2
                If sm12 > 0.4 Then kss = 0.81 - 0.006 * (sm12 - 0.4) / 0.05
            End If
            ' In the higher bands of the compressed-steel ratio, the curve is flat up to sm12 =
            ' 0.05 (small sgf) or 0.1 (larger sgf), then falls linearly to sm12 = 0.4 and more
            ' slowly beyond.
            If _halfWidthB < 0.4 And _halfWidthB >= 0.2 Then
                If sgf <= 0.2 Then
                    If sm12 <= 0.05 Then kss = 0.915
                    If sm12 > 0.05 And sm12 <= 0.4 Then kss = 0.915 - 0.06 * (sm12 - 0.05) / 0.35
                    If sm12 > 0.4 Then kss = 0.86 - 0.006 * (sm12 - 0.4) / 0.05
                Else
                    If sm12 <= 0.1 Then kss = 0.88
                    If sm12 > 0.1 And sm12 <= 0.4 Then kss = 0.88 - 0.0425 * (sm12 - 0.1) / 0.3
                    If sm12 > 0.4 Then kss = 0.86 - 0.003 * (sm12 - 0.4) / 0.05
                End If
            End If
            If _halfWidthB < 0.8 And _halfWidthB >= 0.4 Then
                If sgf <= 0.2 Then
                    If sm12 <= 0.05 Then kss = 0.915
                    If sm12 > 0.05 And sm12 <= 0.4 Then kss = 0.915 - 0.0275 * (sm12 - 0.05) / 0.35
                    If sm12 > 0.4 Then kss = 0.8875 - 0.004 * (sm12 - 0.4) / 0.05
                Else
                    If sm12 <= 0.1 Then kss = 0.88
                    If sm12 > 0.1 And sm12 <= 0.4 Then kss = 0.88 - 0.03 * (sm12 - 0.1) / 0.3
                    If sm12 > 0.4 Then kss = 0.85 - 0.002 * (sm12 - 0.4) / 0.05
                End If
            End If
            If _halfWidthB >= 0.8 Then
                If sgf <= 0.2 Then
                    If sm12 <= 0.05 Then kss = 0.915
                    If sm12 > 0.05 And sm12 <= 0.4 Then kss = 0.915 - 0.015 * (sm12 - 0.05) / 0.35
                    If sm12 > 0.4 Then kss = 0.9 - 0.001 * (sm12 - 0.4) / 0.05
                Else
                    If sm12 <= 0.1 Then kss = 0.88
                    If sm12 > 0.1 And sm12 <= 0.4 Then kss = 0.88 - 0.025 * (sm12 - 0.1) / 0.3
                    If sm12 > 0.4 Then kss = 0.855 - 0.002 * (sm12 - 0.4) / 0.05
                End If
            End If
            ' The lever arm is the coefficient times h0. For example, 0.89 * 45 = 40.05.
            zz = kss * hp
            If iris = 4 Then srastre = srastre & "Значение коэффициента S = " & Format(kss, "0.0##") & vbCrLf
            If iris = 4 Then srastre = srastre & "Плечо внутренней пары сил Zs = S*h0 = " & Format(zz, "0.0##") & "см" & vbCrLf
            ' Long-term steel stress is the normative long-term moment over lever arm over As. For
            ' example, 700000/1.15 = 608696, divided by 40.05 and by 5.655, gives about 2688.
            sl2 = (Mtcrc - psp1) / fkk / zz / dfg
            If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gs = Мl/Zs/As = " & Format(sl2, "0.0##") & "кг/см2" & vbCrLf
        End If
        ' idlks is cleared again so that a stress or width failure in either the long-term or
        ' short-term part below is counted once.
        idlks = 0
        If iris = 4 Then srastre = srastre & "Проверяем условие Gs <= Rs,ser = " & Format(Val(EwddMenuItem.Text), "0") & "кг/см2" & vbCrLf
        ' The stress limit comes from EwddMenuItem. On failure, qkitr is set to -1 and the
        ' long-term width is skipped, but control still reaches the short-term part at 4933.
        If sl2 <= Val(EwddMenuItem.Text) Then
            If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Условие не выполняется !" & vbCrLf
            If idlks = 0 Then
                kpaptr = kpaptr + 1
                idlks = 1
            End If
            qkitr = -1
            GoTo 4933
        End If
        ' In the pile case the tension-zone depth uses the static moment over the area enlarged by
        ' Nn divided by the column-133 value, times 10. A zero denominator gives zero, and the
        ' non-positive result that follows is replaced by h/2.
        If sCommand = "svaya" And Qt <> 0 Then
            If iris = 4 Then srastre = srastre & "Высота растянутой зоны бетона :" & vbCrLf
            If (smt4 + Qt / fkp / f(PedestalIndex, 133) * 10) <> 0 Then
                shp = hsh / (smt4 + Qt / fkp / f(PedestalIndex, 133) * 10)
            Else
                shp = 0
            End If
            qad = shp * 0.9
            If iris = 4 Then srastre = srastre & "y = 0.9*Sred/(Ared+Nn/Rbt,ser) = " & Format(qad, "0.0#") & "см" & vbCrLf
            If qad <= 0 Then
                qad = 0.5 * _sectionHeight
                If iris = 4 Then srastre = srastre & "При y<=0 принимаем y=0.5*h = " & Format(qad, "0.0#") & "см" & vbCrLf
            End If
        Else
            ' Without an axial force, the tension-zone depth is 0.9 times the centroid distance
            ' Yt.
            qad = shp * 0.9
            If iris = 4 Then srastre = srastre & "Высота растянутой зоны бетона :" & vbCrLf
            If iris = 4 Then srastre = srastre & "y = Yt*0.9 = " & Format(qad, "0.0#") & "см" & vbCrLf
        End If
        a1jg = Val(szsl) / 10
        If iris = 4 Then srastre = srastre & "Проверяем условие y >= 2*a = " & Format(2 * a1jg, "0.0") & "см" & vbCrLf
        ' A depth below 2a is raised to 2a and then jumps straight to the area step. The h/2 upper
        ' bound is therefore not applied in that case, and 2a wins even if it exceeds h/2.
        If qad >= 2 * a1jg Then
            If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем y = 2*a" & vbCrLf
            qad = 2 * a1jg
            GoTo 653
        End If
        If iris = 4 Then srastre = srastre & "Проверяем условие y <= 0.5*h = " & Format(0.5 * _sectionHeight, "0.0") & "см" & vbCrLf
        ' Otherwise the depth is capped at half the section height.
        If qad <= 0.5 * _sectionHeight Then
            If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем y = 0.5*h" & vbCrLf
            qad = 0.5 * _sectionHeight
        End If
653:
        ' The tensioned concrete area is depth times the section width qbx.
        Abt = qbx * qad
        If iris = 4 Then srastre = srastre & "Площадь сечения растянутого бетона Abt = y*b = " & Format(Abt, "0.0##") & "см2" & vbCrLf
        ' Base crack spacing ls = 0.5*Abt*qrdn/As. For example, Abt = 2000, qrdn = 1.2 and As =
        ' 5.655 give about 212.
        ls_ = 0.5 * Abt * qrdn / dfg
        If iris = 4 Then srastre = srastre & "Базовое расстояние между трещинами (формула 8.136) :" & vbCrLf
        If iris = 4 Then srastre = srastre & "ls = 0.5*Abt*ds/As = " & Format(ls_, "0.0#") & "см" & vbCrLf
        If iris = 4 Then srastre = srastre & "Проверяем условие ls >= 10*ds = " & Format(10 * qrdn, "0.0") & "см" & vbCrLf
        ' The four limits run in order: ls at least 10*qrdn, at least 10, at most 40*qrdn, at most
        ' 40. The upper limits come last, so they prevail. For example, 212 with qrdn = 1.2 is cut
        ' to 48 and then to 40.
        If ls_ >= 10 * qrdn Then
            If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем ls = 10*ds" & vbCrLf
            ls_ = 10 * qrdn
        End If
        If iris = 4 Then srastre = srastre & "Проверяем условие ls >= 10см " & vbCrLf
        If ls_ >= 10 Then
            If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем ls = 10см" & vbCrLf
            ls_ = 10
        End If
        If iris = 4 Then srastre = srastre & "Проверяем условие ls <= 40*ds = " & Format(40 * qrdn, "0.0") & "см" & vbCrLf
        If ls_ <= 40 * qrdn Then
            If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем ls = 40*ds" & vbCrLf
            ls_ = 40 * qrdn
        End If
        If iris = 4 Then srastre = srastre & "Проверяем условие ls <= 40см" & vbCrLf
        If ls_ <= 40 Then
            If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем ls = 40см" & vbCrLf
            ls_ = 40
        End If
        'здесь продолжительное раскрытие трещины
        If sCommand = "svaya" And Qt <> 0 Then
            ' In the pile case, Ws compares the cracking stress with the long-term stress. sl is
            ' zero if none of the force branches assigned it, and the division then gives an
            ' infinity.
            Ws = 1 - 0.8 * sl1 / sl
            If iris = 4 Then srastre = srastre & "По формуле 8.137 коэффициент Ws = 1-0.8*Gs,crc/Gsl =" & Format(Ws, "0.0##") & vbCrLf
        Else
            ' Otherwise Ws uses moments: (Mtcrc - psp1)/fkk is the long-term normative moment. For
            ' example, Mcrc = 300000 against 608696 gives 1 - 0.8 * 0.493 = 0.606.
            Ws = 1 - 0.8 * p_ / (Mtcrc - psp1) * fkk
            If iris = 4 Then srastre = srastre & "По формуле 8.138 коэффициент Ws = 1-0.8*Mcrc/Ml =" & Format(Ws, "0.0##") & vbCrLf
        End If
        If sCommand = "svaya" And Qt <> 0 Then
            If iris = 4 Then srastre = srastre & "Проверяем условие Gs,crc <= Gsl " & vbCrLf
            ' The pile case does not clamp Ws itself. It replaces Ws with 0.2 only when the
            ' cracking stress exceeds the long-term stress. The other case raises any Ws below 0.2
            ' to 0.2.
            If sl1 <= sl Then
                If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
            Else
                If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем Ws = 0.2" & vbCrLf
                Ws = 0.2
            End If
        Else
            If iris = 4 Then srastre = srastre & "Проверяем условие Ws >= 0.2 " & vbCrLf
            If Ws >= 0.2 Then
                If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
            Else
                If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем Ws = 0.2" & vbCrLf
                Ws = 0.2
            End If
        End If
        '-------------------------------------------------------------------------------------------------------------------------
        If sCommand = "svaya" And Qt <> 0 Then
            ' Long-term width: 0.7 (printed as 1.4*0.5) or 0.84 for tension in the pile case,
            ' times Ws, stress and spacing, over the constant divisor, times 10. For example, 0.7
            ' * 0.606 * 2688 * 40 / 2038735.98369 * 10 gives about 0.224, which the report prints
            ' in mm.
            If Qt > 0 Then acrc = 0.7 * Ws * sl * ls_ / 2038735.98369 * 10
            If iris = 4 And Qt > 0 Then srastre = srastre & "Ширина продолжительного раскрытия трещины acrc (формула 8.128) = 1.4*0.5*Ws*Gsl*ls/Es = " & Format(acrc, "0.0##") & "мм" & vbCrLf
            If Qt < 0 Then acrc = 0.84 * Ws * sl * ls_ / 2038735.98369 * 10
            If iris = 4 And Qt < 0 Then srastre = srastre & "Ширина продолжительного раскрытия трещины acrc (формула 8.128) = 1.2*1.4*0.5*Ws*Gsl*ls/Es = " & Format(acrc, "0.0##") & "мм" & vbCrLf
        Else
            acrc = 0.7 * Ws * sl2 * ls_ / 2038735.98369 * 10
            If iris = 4 Then srastre = srastre & "Ширина продолжительного раскрытия трещины acrc (формула 8.128) = 1.4*0.5*Ws*Gs*ls/Es = " & Format(acrc, "0.0##") & "мм" & vbCrLf
        End If

        ' qkitr is the width as a fraction of the long-term limit in ModeMenuItems(1). The excess
        ' message and count follow only when the width reaches the limit times KstMenuItem. For
        ' example, 0.224 against 0.3 gives 0.746 and passes when the multiplier is 1.
        qkitr = acrc / Val(ModeMenuItems(1).Text)
        If acrc < Val(ModeMenuItems(1).Text) * Val(KstMenuItem.Text) Then GoTo 4933
        If iris = 4 Then srastre = srastre & "Превышено предельно допустимое значение acrc,ult (прод) = " & Format(Val(ModeMenuItems(1).Text), "0.0#") & "мм" & vbCrLf
        ' A width over the limit counts once in kpaptr, unless the stress check above already
        ' counted this call.
        If idlks = 0 Then
            kpaptr = kpaptr + 1
            idlks = 1
        End If
4933:
        ' And binds tighter than Or here. The short-term part is skipped when there is no
        ' short-term moment for an empty sCommand, or for any other command whose _stiffnessVn is
        ' exactly 1. kpaptr is then zeroed unless this call already counted a failure.
        If psp1 <= 0 And sCommand = "" Or (psp1 <= 0 And sCommand <> "" And _stiffnessVn = 1) Then
            If idlks = 0 Then kpaptr = 0
            Exit Sub
        End If
        'Рассчет на непродолжительное раскрытие трещин
        If iris = 4 Then srastre = srastre & vbCrLf & "[Расчет железобетонного сечения по определению ширины непродолжительного раскрытия трещин, нормальных к продольной оси элемента согласно требований СП63.13330.2018 п.8.2.15...8.2.18]" & vbCrLf & vbCrLf
        If iris = 4 Then srastre = srastre & "Момент от действия нормативных продолжительных и постоянных нагрузок Ml = " & Format((Mtcrc - psp1) / fkk, "0.0##") & "кг*см" & vbCrLf
        If iris = 4 Then srastre = srastre & "Момент от действия нормативных кратковременных нагрузок Msh = " & Format(psp1 / fkk, "0.0##") & "кг*см" & vbCrLf
        If iris = 4 Then srastre = srastre & "Момент от действия всех нормативных нагрузок M/Kk = " & Format(Mtcrc / fkk, "0.0##") & "кг*см" & vbCrLf & vbCrLf
        If iris = 4 And sCommand <> "" Then srastre = srastre & "Вертикальная сила от действия нормативных продолжительных и постоянных нагрузок Nl = " & Format(Qt * _stiffnessVn / fkp, "0.0##") & "кг" & vbCrLf
        If iris = 4 And sCommand <> "" Then srastre = srastre & "Вертикальная сила от действия всех нормативных нагрузок Nn = " & Format(Qt / fkp, "0.0##") & "кг" & vbCrLf
        hp = _sectionHeight - Val(szsl) / 10 'рабочая высота сечения
        h2 = hp
        If iris = 4 Then srastre = srastre & "Рабочая высота сечения h0 = h-a =" & Format(hp, "0.0#") & "см" & vbCrLf
        pa1 = 30000! / f(PedestalIndex, 132)
        If iris = 4 Then srastre = srastre & "Коэффициент приведения арматуры к бетону As1 = 30000/Rb,ser = " & Format(pa1, "0.0##") & vbCrLf
        sm12 = dfg * pa1 / hp / qbx
        If iris = 4 Then srastre = srastre & "Значение Ms*As1 = As*As1/(b*h0) = " & Format(sm12, "0.0##") & vbCrLf
        ' The three pile-case stresses are recomputed exactly as in the long-term part, including
        ' the same clamps and qeh0 interpolation.
        If sCommand = "svaya" And Qt <> 0 Then
            Ml = (Mtcrc - psp1) / Math.Abs(Qt) / _stiffnessVn + (h2 - Val(szsl) / 10) / 2 ' эксцентриситет приложения силы
            If iris = 4 Then srastre = srastre & "Определяем напряжение в растянутой арматуре при действии нормативных продолжительных нагрузок" & vbCrLf
            If iris = 4 Then srastre = srastre & "Эксцентриситет e = Ml/Nl+(h0-a')/2 = " & Format(Ml, "0.0#") & "см" & vbCrLf
            xpe = Ml / hp
            If iris = 4 And Qt > 0 Then srastre = srastre & "Значение e/h0 = " & Format(xpe, "0.0#") & vbCrLf
            xx2 = sm12
            If xx2 < 0.01 Then xx2 = 0.01
            If xx2 > 0.4 Then xx2 = 0.4
            x = xpe
            If x < 0.8 Then x = 0.8
            If x > 4 Then x = 4
            For imu = 1 To 6
                If x <= qeh0(imu + 1, 1) Then
                    For fd = 2 To 5
                        If xx2 <= qeh0(0, fd + 1) Then
                            'Цикл по x от imu до imu+1
                            y = (x - qeh0(imu, 1)) / (qeh0(imu + 1, 1) - qeh0(imu, 1))
                            smt1 = (qeh0(imu + 1, fd) - qeh0(imu, fd)) * y + qeh0(imu, fd)
                            smt2 = (qeh0(imu + 1, fd + 1) - qeh0(imu, fd + 1)) * y + qeh0(imu, fd + 1)
                            'Цикл по xx2 от fd до fd+1
                            y = (xx2 - qeh0(0, fd)) / (qeh0(0, fd + 1) - qeh0(0, fd))
                            pf = smt1 + (smt2 - smt1) * y
                            GoTo 6467
                        End If
6423:
                    Next fd
                End If
644:
            Next imu
6467:
            If Qt > 0 Then
                If iris = 4 Then srastre = srastre & "Значение Фcrc = " & Format(pf, "0.0###") & vbCrLf
                sl = Ml * Qt * _stiffnessVn / fkp * pf / dfg / h2
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gsl = Nl*e*Фcrc/As/h0 = " & Format(sl, "0.0##") & "кг/см2" & vbCrLf
            End If
            If Qt < 0 And Mtcrc <> 0 Then
                sl = Math.Abs(Qt) * _stiffnessVn / fkp * Ml / dfg / (hp - Val(ZsavoMenuItem.Text) / 10)
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gsl = |Nl|*e/As/(h0-a1) = " & Format(sl, "0.0##") & "кг/см2" & vbCrLf
            End If
            If Qt < 0 And Mtcrc = 0 Then
                sl = Math.Abs(Qt) * _stiffnessVn / fkp * notn / dfg
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gsl = |Nl|*Ks/As = " & Format(sl, "0.0##") & "кг/см2" & vbCrLf
                If iris = 4 Then srastre = srastre & "Значение Ks смотрите выше по тексту в расчете подколонника" & vbCrLf
            End If
            Ml = Math.Abs(p_) / Math.Abs(Qt) * fkp + (h2 - Val(szsl) / 10) / 2 'эксцентриситет приложения силы
            If iris = 4 And Mtcrc <> 0 Then srastre = srastre & "Определяем напряжение в растянутой арматуре при действии Mcrc" & vbCrLf
            If iris = 4 And Qt < 0 And Mtcrc = 0 Then srastre = srastre & "Определяем напряжение в растянутой арматуре при действии Ncrc" & vbCrLf
            If iris = 4 And Mtcrc <> 0 Then srastre = srastre & "Эксцентриситет e = Mcrc/Nn+(h0-a')/2 = " & Format(Ml, "0.0#") & "см" & vbCrLf
            xpe = Ml / hp
            If iris = 4 And Qt > 0 Then srastre = srastre & "Значение e/h0 = " & Format(xpe, "0.0#") & vbCrLf
            xx2 = sm12
            If xx2 < 0.01 Then xx2 = 0.01
            If xx2 > 0.4 Then xx2 = 0.4
            x = xpe
            If x < 0.8 Then x = 0.8
            If x > 4 Then x = 4
            For imu = 1 To 6
                If x <= qeh0(imu + 1, 1) Then
                    For fd = 2 To 5
                        If xx2 <= qeh0(0, fd + 1) Then
                            'Цикл по x от imu до imu+1
                            y = (x - qeh0(imu, 1)) / (qeh0(imu + 1, 1) - qeh0(imu, 1))
                            smt1 = (qeh0(imu + 1, fd) - qeh0(imu, fd)) * y + qeh0(imu, fd)
                            smt2 = (qeh0(imu + 1, fd + 1) - qeh0(imu, fd + 1)) * y + qeh0(imu, fd + 1)
                            'Цикл по xx2 от fd до fd+1
                            y = (xx2 - qeh0(0, fd)) / (qeh0(0, fd + 1) - qeh0(0, fd))
                            pf = smt1 + (smt2 - smt1) * y
                            GoTo 6466
                        End If
6422:
                    Next fd
                End If
643:
            Next imu
6466:
            If Qt > 0 Then
                If iris = 4 Then srastre = srastre & "Значение Фcrc = " & Format(pf, "0.0###") & vbCrLf
                sl1 = Ml * Qt / fkp * pf / dfg / hp
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gs,crc = Nn*e*Фcrc/As/h0 = " & Format(sl1, "0.0##") & "кг/см2" & vbCrLf
            End If
            If Qt < 0 And Mtcrc <> 0 Then
                sl1 = Math.Abs(Qt) / fkp * Ml / dfg / (hp - Val(ZsavoMenuItem.Text) / 10)
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gs,crc = |Nn|*e/As/(h0-a1) = " & Format(sl1, "0.0##") & "кг/см2" & vbCrLf
            End If
            If Qt < 0 And Mtcrc = 0 Then
                sl1 = ms1v1 * notn / dfg
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gs,crc = Ncrc*Ks/As = " & Format(sl1, "0.0##") & "кг/см2" & vbCrLf
            End If
            Ml = Mtcrc / Math.Abs(Qt) + (h2 - Val(szsl) / 10) / 2 'эксцентриситет приложения силы
            If iris = 4 Then srastre = srastre & "Определяем напряжение в растянутой арматуре при действии всех нормативных нагрузок" & vbCrLf
            If iris = 4 Then srastre = srastre & "Эксцентриситет e = M/Kk/Nn+(h0-a')/2 = " & Format(Ml, "0.0#") & "см" & vbCrLf
            xpe = Ml / hp
            If iris = 4 And Qt > 0 Then srastre = srastre & "Значение e/h0 = " & Format(xpe, "0.0#") & vbCrLf
            xx2 = sm12
            If xx2 < 0.01 Then xx2 = 0.01
            If xx2 > 0.4 Then xx2 = 0.4
            x = xpe
            If x < 0.8 Then x = 0.8
            If x > 4 Then x = 4
            For imu = 1 To 6
                If x <= qeh0(imu + 1, 1) Then
                    For fd = 2 To 5
                        If xx2 <= qeh0(0, fd + 1) Then
                            'Цикл по x от imu до imu+1
                            y = (x - qeh0(imu, 1)) / (qeh0(imu + 1, 1) - qeh0(imu, 1))
                            smt1 = (qeh0(imu + 1, fd) - qeh0(imu, fd)) * y + qeh0(imu, fd)
                            smt2 = (qeh0(imu + 1, fd + 1) - qeh0(imu, fd + 1)) * y + qeh0(imu, fd + 1)
                            'Цикл по xx2 от fd до fd+1
                            y = (xx2 - qeh0(0, fd)) / (qeh0(0, fd + 1) - qeh0(0, fd))
                            pf = smt1 + (smt2 - smt1) * y
                            GoTo 6465
                        End If
6421:
                    Next fd
                End If
642:
            Next imu
6465:
            If Qt > 0 Then
                If iris = 4 Then srastre = srastre & "Значение Фcrc = " & Format(pf, "0.0###") & vbCrLf
                sl2 = Ml * Qt / fkp * pf / dfg / hp
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gs = Nn*e*Фcrc/As/h0 = " & Format(sl2, "0.0##") & "кг/см2" & vbCrLf
            End If
            If Qt < 0 And Mtcrc <> 0 Then
                sl2 = Math.Abs(Qt) / fkp * Ml / dfg / (hp - Val(ZsavoMenuItem.Text) / 10)
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gs = |Nn|*e/As/(h0-a1) = " & Format(sl2, "0.0##") & "кг/см2" & vbCrLf
            End If
            If Qt < 0 And Mtcrc = 0 Then
                sl2 = Math.Abs(Qt) / fkp * notn / dfg
                If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gs = |Nn|*Ks/As = " & Format(sl2, "0.0##") & "кг/см2" & vbCrLf
            End If
            '--------------------------------------------------------------------------------------------------------------------------------
        Else
            ' The non-pile coefficient is recomputed identically. Only the moment fed into the
            ' stress changes, which is the full Mtcrc/fkk rather than the long-term part.
            _halfWidthB = Psp * pa1 / hp / qbx 'значения y
            If iris = 4 Then srastre = srastre & "Значение Y = As'*As1/(b*h0) = " & Format(_halfWidthB, "0.0##") & vbCrLf
            sgf = 2 * Val(szsl) / 10 / hp
            If iris = 4 Then srastre = srastre & "Значение б = 2*a'/h0 = " & Format(sgf, "0.0##") & vbCrLf
            If _halfWidthB < 0.2 Then
                If sm12 <= 0.05 Then kss = 0.96 - 0.055 * (sm12 - 0) / 0.05
                If sm12 > 0.05 And sm12 <= 0.1 Then kss = 0.905 - 0.03 * (sm12 - 0.05) / 0.05
                If sm12 > 0.1 And sm12 <= 0.2 Then kss = 0.875 - 0.035 * (sm12 - 0.1) / 0.1
                If sm12 > 0.2 And sm12 <= 0.4 Then kss = 0.84 - 0.035 * (sm12 - 0.2) / 0.2
                If sm12 > 0.4 Then kss = 0.81 - 0.006 * (sm12 - 0.4) / 0.05
            End If
            If _halfWidthB < 0.4 And _halfWidthB >= 0.2 Then
                If sgf <= 0.2 Then
                    If sm12 <= 0.05 Then kss = 0.915
                    If sm12 > 0.05 And sm12 <= 0.4 Then kss = 0.915 - 0.06 * (sm12 - 0.05) / 0.35
                    If sm12 > 0.4 Then kss = 0.86 - 0.006 * (sm12 - 0.4) / 0.05
                Else
                    If sm12 <= 0.1 Then kss = 0.88
                    If sm12 > 0.1 And sm12 <= 0.4 Then kss = 0.88 - 0.0425 * (sm12 - 0.1) / 0.3
                    If sm12 > 0.4 Then kss = 0.86 - 0.003 * (sm12 - 0.4) / 0.05
                End If
            End If
            If _halfWidthB < 0.8 And _halfWidthB >= 0.4 Then
                If sgf <= 0.2 Then
                    If sm12 <= 0.05 Then kss = 0.915
                    If sm12 > 0.05 And sm12 <= 0.4 Then kss = 0.915 - 0.0275 * (sm12 - 0.05) / 0.35
                    If sm12 > 0.4 Then kss = 0.8875 - 0.004 * (sm12 - 0.4) / 0.05
                Else
                    If sm12 <= 0.1 Then kss = 0.88
                    If sm12 > 0.1 And sm12 <= 0.4 Then kss = 0.88 - 0.03 * (sm12 - 0.1) / 0.3
                    If sm12 > 0.4 Then kss = 0.85 - 0.002 * (sm12 - 0.4) / 0.05
                End If
            End If
            If _halfWidthB >= 0.8 Then
                If sgf <= 0.2 Then
                    If sm12 <= 0.05 Then kss = 0.915
                    If sm12 > 0.05 And sm12 <= 0.4 Then kss = 0.915 - 0.015 * (sm12 - 0.05) / 0.35
                    If sm12 > 0.4 Then kss = 0.9 - 0.001 * (sm12 - 0.4) / 0.05
                Else
                    If sm12 <= 0.1 Then kss = 0.88
                    If sm12 > 0.1 And sm12 <= 0.4 Then kss = 0.88 - 0.025 * (sm12 - 0.1) / 0.3
                    If sm12 > 0.4 Then kss = 0.855 - 0.002 * (sm12 - 0.4) / 0.05
                End If
            End If
            zz = kss * hp
            If iris = 4 Then srastre = srastre & "Значение коэффициента S = " & Format(kss, "0.0##") & vbCrLf
            If iris = 4 Then srastre = srastre & "Плечо внутренней пары сил Zs = S*h0 = " & Format(zz, "0.0##") & "см" & vbCrLf
            ' Short-term steel stress from the full normative moment. With the earlier numbers,
            ' 869565 / 40.05 / 5.655 gives about 3840.
            sl2 = Mtcrc / fkk / zz / dfg
            If iris = 4 Then srastre = srastre & "Напряжение в растянутой арматуре Gs = М/Kk/Zs/As = " & Format(sl2, "0.0##") & "кг/см2" & vbCrLf
        End If
        If iris = 4 Then srastre = srastre & "Проверяем условие Gs <= Rs,ser = " & Format(Val(EwddMenuItem.Text), "0") & "кг/см2" & vbCrLf
        ' A short-term stress over the EwddMenuItem limit sets qkitr1 to -1, counts once, and ends
        ' the calculation.
        If sl2 <= Val(EwddMenuItem.Text) Then
            If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Условие не выполняется !" & vbCrLf
            If idlks = 0 Then
                kpaptr = kpaptr + 1
                idlks = 1
            End If
            qkitr1 = -1
            Exit Sub
        End If
        ' The tension-zone depth and crack spacing below repeat the long-term rules unchanged,
        ' since they depend only on geometry and Yt, not on the load split.
        If sCommand = "svaya" And Qt <> 0 Then
            If iris = 4 Then srastre = srastre & "Высота растянутой зоны бетона :" & vbCrLf
            If (smt4 + Qt / fkp / f(PedestalIndex, 133) * 10) <> 0 Then
                shp = hsh / (smt4 + Qt / fkp / f(PedestalIndex, 133) * 10)
            Else
                shp = 0
            End If
            qad = shp * 0.9
            If iris = 4 Then srastre = srastre & "y = 0.9*Sred/(Ared+Nn/Rbt,ser) = " & Format(qad, "0.0#") & "см" & vbCrLf
            If qad <= 0 Then
                qad = 0.5 * _sectionHeight
                If iris = 4 Then srastre = srastre & "При y<=0 принимаем y=0.5*h = " & Format(qad, "0.0#") & "см" & vbCrLf
            End If
        Else
            qad = shp * 0.9
            If iris = 4 Then srastre = srastre & "Высота растянутой зоны бетона :" & vbCrLf
            If iris = 4 Then srastre = srastre & "y = Yt*0.9 = " & Format(qad, "0.0#") & "см" & vbCrLf
        End If
        a1jg = Val(szsl) / 10
        If iris = 4 Then srastre = srastre & "Проверяем условие y >= 2*a = " & Format(2 * a1jg, "0.0") & "см" & vbCrLf
        If qad >= 2 * a1jg Then
            If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем y = 2*a" & vbCrLf
            qad = 2 * a1jg
            GoTo 6534
        End If
        If iris = 4 Then srastre = srastre & "Проверяем условие y <= 0.5*h = " & Format(0.5 * _sectionHeight, "0.0") & "см" & vbCrLf
        If qad <= 0.5 * _sectionHeight Then
            If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем y = 0.5*h" & vbCrLf
            qad = 0.5 * _sectionHeight
        End If
6534:
        Abt = qbx * qad
        If iris = 4 Then srastre = srastre & "Площадь сечения растянутого бетона Abt = y*b = " & Format(Abt, "0.0##") & "см2" & vbCrLf
        ls_ = 0.5 * Abt * qrdn / dfg
        If iris = 4 Then srastre = srastre & "Базовое расстояние между трещинами (формула 8.136) :" & vbCrLf
        If iris = 4 Then srastre = srastre & "ls = 0.5*Abt*ds/As = " & Format(ls_, "0.0#") & "см" & vbCrLf
        If iris = 4 Then srastre = srastre & "Проверяем условие ls >= 10*ds = " & Format(10 * qrdn, "0.0") & "см" & vbCrLf
        If ls_ >= 10 * qrdn Then
            If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем ls = 10*ds" & vbCrLf
            ls_ = 10 * qrdn
        End If
        If iris = 4 Then srastre = srastre & "Проверяем условие ls >= 10см " & vbCrLf
        If ls_ >= 10 Then
            If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем ls = 10см" & vbCrLf
            ls_ = 10
        End If
        If iris = 4 Then srastre = srastre & "Проверяем условие ls <= 40*ds = " & Format(40 * qrdn, "0.0") & "см" & vbCrLf
        If ls_ <= 40 * qrdn Then
            If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем ls = 40*ds" & vbCrLf
            ls_ = 40 * qrdn
        End If
        If iris = 4 Then srastre = srastre & "Проверяем условие ls <= 40см" & vbCrLf
        If ls_ <= 40 Then
            If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
        Else
            If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем ls = 40см" & vbCrLf
            ls_ = 40
        End If
        If sCommand = "svaya" And Qt <> 0 Then
            ' The short-term Ws compares the cracking stress with the all-load stress sl2 instead
            ' of the long-term sl.
            Ws = 1 - 0.8 * sl1 / sl2
            If iris = 4 Then srastre = srastre & "По формуле 8.137 коэффициент Ws = 1-0.8*Gs,crc/Gs =" & Format(Ws, "0.0##") & vbCrLf
        Else
            ' Outside the pile case, Ws is 1 - 0.8 * Mcrc/(M/Kk). For example, 300000 against
            ' 869565 gives 0.724.
            Ws = 1 - 0.8 * p_ / Mtcrc * fkk
            If iris = 4 Then srastre = srastre & "По формуле 8.138 коэффициент Ws = 1-0.8*Mcrc/M*Kk =" & Format(Ws, "0.0##") & vbCrLf
        End If
        If sCommand = "svaya" And Qt <> 0 Then
            If iris = 4 Then srastre = srastre & "Проверяем условие Gs,crc <= Gs " & vbCrLf
            If sl1 <= sl2 Then
                If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
            Else
                If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем Ws = 0.2" & vbCrLf
                Ws = 0.2
            End If
        Else
            If iris = 4 Then srastre = srastre & "Проверяем условие Ws >= 0.2 " & vbCrLf
            If Ws >= 0.2 Then
                If iris = 4 Then srastre = srastre & "Условие выполняется" & vbCrLf
            Else
                If iris = 4 Then srastre = srastre & "Неравенство не выполняется - принимаем Ws = 0.2" & vbCrLf
                Ws = 0.2
            End If
        End If
        If sCommand = "svaya" And Qt <> 0 Then
            ' Short-term width uses 0.5 (0.6 for tension) times Ws, sl2 and ls over the same
            ' constant, times 10. It is then scaled by 1 + 0.4*(sl - 0.8*sl1)/(sl2 - 0.8*sl1),
            ' which grows as the long-term stress approaches the full-load stress.
            If Qt > 0 Then acrc = 0.5 * Ws * sl2 * ls_ / 2038735.98369 * 10 * (1 + 0.4 * (sl - 0.8 * sl1) / (sl2 - 0.8 * sl1))
            If iris = 4 And Qt > 0 Then srastre = srastre & "Ширина непродолжительного раскрытия трещины acrc :" & vbCrLf
            If iris = 4 And Qt > 0 Then srastre = srastre & "acrc = 0.5*Ws*Gs*ls/Es*(1+0.4*(Gsl-0.8*Gs,crc)/(Gs-0.8*Gs,crc)) = " & Format(acrc, "0.0##") & "мм" & vbCrLf
            If Qt < 0 Then acrc = 0.6 * Ws * sl2 * ls_ / 2038735.98369 * 10 * (1 + 0.4 * (sl - 0.8 * sl1) / (sl2 - 0.8 * sl1))
            If iris = 4 And Qt < 0 Then srastre = srastre & "Ширина непродолжительного раскрытия трещины acrc :" & vbCrLf
            If iris = 4 And Qt < 0 Then srastre = srastre & "acrc = 1.2*0.5*Ws*Gs*ls/Es*(1+0.4*(Gsl-0.8*Gs,crc)/(Gs-0.8*Gs,crc)) = " & Format(acrc, "0.0##") & "мм" & vbCrLf
        Else
            ' Outside the pile case the same scale factor is formed from moments: long-term
            ' normative moment and full normative moment, each reduced by 0.8*Mcrc.
            acrc = 0.5 * Ws * sl2 * ls_ / 2038735.98369 * 10 * (1 + 0.4 * ((Mtcrc - psp1) / fkk - 0.8 * p_) / (Mtcrc / fkk - 0.8 * p_))
            If iris = 4 Then srastre = srastre & "Ширина непродолжительного раскрытия трещины acrc :" & vbCrLf
            If iris = 4 Then srastre = srastre & "acrc = 0.5*Ws*Gs*ls/Es*(1+0.4*(Ml-0.8*Mcrc)/(M/Kk-0.8*Mcrc)) = " & Format(acrc, "0.0##") & "мм" & vbCrLf
        End If

        ' qkitr1 is the short-term width as a fraction of the limit in ModeMenuItems(0). A width
        ' below that limit times KstMenuItem ends the calculation with no message.
        qkitr1 = acrc / Val(ModeMenuItems(0).Text)
        If acrc < Val(ModeMenuItems(0).Text) * Val(KstMenuItem.Text) Then Exit Sub
        If iris = 4 Then srastre = srastre & "Превышено предельно допустимое значение acrc,ult (непрод)= " & Format(Val(ModeMenuItems(0).Text), "0.0#") & "мм" & vbCrLf
        ' A short-term excess is counted only if no earlier check in this call already incremented
        ' kpaptr.
        If idlks = 0 Then
            kpaptr = kpaptr + 1
            idlks = 1
        End If
        Exit Sub
5667:
        ' Reached only through the handler set at the start. The procedure ends after the message,
        ' and srastre keeps whatever report text was appended before the error.
        Call MsgBox("Ошибка при расчете на трещинообразование. Проверьте правильность исходных данных.", MsgBoxStyle.Critical, "Расчет")
    End Sub
End Class
