' Writes the report text for one stepped-slab section (1-1, 2-2 or 3-3), picked by DesignSubMode,
' from stresses, moments and shears that are already in shared fields. Along the way it settles
' the reverse moment and the final shear for that section and stores them back in
' _momentAtSectionA and _shearQ. It checks whether unreinforced concrete can carry the reverse
' moment, and records the utilisation in nkipmb1 and pass/fail in irno (0 passes, 1 fails). Every
' value it prints or combines must be computed before it runs. Sections 2-2 and 3-3 keep the
' larger nkipmb1, so several calls build up a running maximum.
Partial Class Fund
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each section block follows the same order: print the stress and moment lines, choose Мр,ом,
    ''' run the concrete check, then finalise Qр. A later step in a block reads fields that an
    ''' earlier step in the same block has overwritten.
    ''' </summary>
    Private Sub BuildSectionReports()
        ' K, pp and x1 are scratch Singles. x1 holds the section modulus used in the check, and in
        ' 2-2 it first holds the neutral-axis depth.
        Dim K, pp, x1 As Single
        ' nr1 and nr2 collect optional formula suffixes for the additional loads. nr3 only
        ' supplies the text spliced into the printed formulas.
        Dim nr1, nr2, nr3 As String
        ' VB Or does not short-circuit, so when DesignMode = 0 section 1-1 runs whatever
        ' DesignSubMode is, and a 2 or 3 can then add another section after it.
        If DesignSubMode = 1 Or DesignMode = 0 Then
            ' With DesignMode = 0 the check results start from zero here. The later nkipmb1 "keep
            ' the larger" comparisons in 2-2 and 3-3 rely on this reset.
            If DesignMode = 0 Then
                irno = 0
                nkipm1 = 0
                _slabMomentRatio = 0
                nkipmb1 = 0
                _slabReverseMomentRatio = 0
            End If

            ' In section 1-1 the descriptive lines are written only when iris = 4. The
            ' reverse-moment and shear decisions below still run for any iris value.
            If iris = 4 Then
                _reportText = _reportText & vbCrLf & "*** Сечение 1-1 ***" & vbCrLf
                _reportText = _reportText & "Вылет ступени Lc1= " & Format(Span, "0.000") & "м" & vbCrLf
                ' sys8 is copied into sys9 before the section 1-1 lines are written; the copy
                ' happens only when iris = 4.
                sys9 = sys8
                _reportText = _reportText & "Значение MAX напряжения на расстоянии Lc1 от края подошвы (без учета Yh1 и qпол) :" & vbCrLf
                _reportText = _reportText & "G,Lc1 = Gmax,A-(Gmax,A-Gmin,A)*Lc1/A = " & Format(ngmin11, "0.000") & "т/м2" & vbCrLf
                _reportText = _reportText & "Значение среднего напряжения на участке Lc1 (без учета Yh1 и qпол) :" & vbCrLf
                _reportText = _reportText & "Gср,Lc = (Gmax,A+G,Lc1)/2 = " & Format(ngsr_lc, "0.000") & "т/м2" & vbCrLf
                _reportText = _reportText & "Значение MIN напряжения на расстоянии Lc1 от края подошвы (с учетом Yh1 и qпол) :" & vbCrLf
                _reportText = _reportText & "Gmin,Lc1 = Gmin,a+(Gmax,a-Gmin,a)*Lc1/A = " & Format(ngmin111, "0.000") & "т/м2" & vbCrLf
                ' The moment line appears only for a positive Moment. The next line prints an
                ' explicit zero only when Moment is exactly 0 and one of the edge stresses is
                ' non-positive. A negative Moment prints neither line.
                If Moment > 0 Then _reportText = _reportText & "Расчетный момент от G,Lc1 в сечении 1-1 Мр=B*(G,Lc1*Lc1*Lc1/2+(Gmax,A-G,Lc1)*Lc1*Lc1/3)= " & Format(Moment, "0.000") & "тм" & vbCrLf
                If Moment = 0 And (ngmin11 <= 0 Or ngmax11 <= 0) Then _reportText = _reportText & "Принимаем расчетный момент от G,Lc1 в сечении 1-1 Мр = 0тм" & vbCrLf
                ' Only one of the three Мрmin formulas prints. If ngmin111 <= 0, the whole stress
                ' diagram is negative. Otherwise the sign of StressAt100 decides between a diagram
                ' crossing zero at Lx and one that stays positive. MomentAt111 is printed
                ' unchanged in every case.
                If ngmin111 <= 0 Then
                    _reportText = _reportText & "Расчетный момент от Gmin,Lc1 в сечении 1-1:" & vbCrLf
                    _reportText = _reportText & "Мрmin = -B*(|Gmin,Lc1|*Lc1*Lc1/2+(|Gmin,a|-|Gmin,Lc1|)*Lc1*Lc1/3)= " & Format(MomentAt111, "0.000") & "тм" & vbCrLf
                End If
                If ngmin111 > 0 And StressAt100 < 0 Then
                    _reportText = _reportText & "Расчетный момент от Gmin,Lc1 в сечении 1-1:" & vbCrLf
                    _reportText = _reportText & "Мрmin = B*(Gmin,Lc1*(Lc1-Lx)*(Lc1-Lx)/6-|Gmin,a|*Lx/2*(Lc1-Lx+Lx*2/3))= " & Format(MomentAt111, "0.000") & "тм," & vbCrLf
                    _reportText = _reportText & "где Lx = Lc1*|Gmin,a|/(|Gmin,a|+Gmin,Lc1) = " & Format(DistanceAt1112, "0.000") & "м" & vbCrLf
                End If
                If ngmin111 > 0 And StressAt100 >= 0 Then
                    _reportText = _reportText & "Расчетный момент от Gmin,Lc1 в сечении 1-1:" & vbCrLf
                    _reportText = _reportText & "Мрmin = B*(Gmin,a*Lc1*Lc1/2+(Gmin,Lc1-Gmin,a)*Lc1*Lc1/6)= " & Format(MomentAt111, "0.000") & "тм" & vbCrLf
                End If
                _reportText = _reportText & "Расчетная поперечная сила от Gmin,Lc1 в сечении 1-1:" & vbCrLf
                _reportText = _reportText & "Qрmin = 2*Мрmin/Lc1 = " & Format(ShearAt111, "0.000") & "т" & vbCrLf
                ' Both suffixes are reset for each section so that text from a previous section
                ' cannot carry into this section's formulas. They stay empty unless the matching
                ' additional load is positive.
                nr1 = ""
                nr2 = ""
                If fmadop > 0 Then
                    _reportText = _reportText & "Расчетный момент от заданных дополнительных нагрузок в сечении 1-1 Мр,qy(д) = " & Format(fmadop, "0.000") & "тм" & vbCrLf
                    nr2 = "+Mр,qy(д)"
                End If
                If fndop > 0 Then
                    _reportText = _reportText & "Расчетная поперечная сила от заданных дополнительных нагрузок в сечении 1-1 Qр,qy(д) = " & Format(fndop, "0.000") & "т" & vbCrLf
                    nr1 = "+Qр,qy(д)"
                End If
                nr3 = "Yh1"
                ' nr2 and nr1 append the additional-load term only when fmadop or fndop is above
                ' zero. MomentAt1010 and ShearAt1010 are printed as already computed.
                _reportText = _reportText & "Расчетный момент от qпол и Yh1 в сечении 1-1 Мр,qy = B*Lc1*(hz*" & nr3 & "*1.15+qпол)*Lc1/2" & nr2 & " = " & Format(MomentAt1010, "0.000") & "тм" & vbCrLf
                _reportText = _reportText & "Расчетная поперечная сила от qпол и Yh1 в сечении 1-1 Qр,qy = B*Lc1*(hz*" & nr3 & "*1.15+qпол)" & nr1 & " = " & Format(ShearAt1010, "0.000") & "т" & vbCrLf
            End If
            ' The ground-pressure shear between the column pedestals is kept only when
            ' _layerHeight2 is 0 (a single-layer slab). Otherwise it is zeroed, so it cannot win
            ' the shear comparison at the end of the block.
            If _shearAtSectionA > 0 And _layerHeight2 = 0 Then
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Расчетный поперечная сила от давления грунта на плиту между подколонниками:" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Qр,дг = B*Gmax,A*Ап*Ап/2 = " & Format(_shearAtSectionA, "0.000") & "т" & vbCrLf
            Else
                _shearAtSectionA = 0
            End If

            ' The reverse moment Мр,ом is the larger of the ground-pressure moment and Мр,qy -
            ' Мрmin. It is stored back into _momentAtSectionA, which from here on holds Мр,ом and
            ' no longer the ground moment. Example: ground moment 2.0, MomentAt1010 5.0,
            ' MomentAt111 1.5 gives 2.0 <= 3.5, so _momentAtSectionA becomes 3.5.
            If (_momentAtSectionA > 0 And _layerHeight2 = 0) Then
                'Расчетный момент от давления грунта на плиту между подколонниками
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Расчетный момент от давления грунта на плиту между подколонниками:" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Мр,дг = B*Gmax,A*Ап*Ап/8 = " & Format(_momentAtSectionA, "0.000") & "тм" & vbCrLf
                If _momentAtSectionA > MomentAt1010 - MomentAt111 Then
                    If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "При Мр,дг > Мр,qy - Мрmin принимаем для расчета на обратный момент Мр,ом = Мр,дг" & vbCrLf
                Else
                    If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "При Мр,дг <= Мр,qy - Мрmin принимаем для расчета на обратный момент Мр,ом = Мр,qy - Мрmin" & vbCrLf
                    _momentAtSectionA = MomentAt1010 - MomentAt111
                End If
            Else
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Принимаем для расчета на обратный момент Мр,ом = Мр,qy - Мрmin" & vbCrLf
                ' When the ground moment is not positive or there is a second layer, the
                ' difference is used unconditionally. The result may be zero or negative, and then
                ' the check below is skipped.
                _momentAtSectionA = MomentAt1010 - MomentAt111
            End If

            If _momentAtSectionA > 0 Then
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Мр,ом = " & Format(_momentAtSectionA, "0.000") & "тм > 0 - требуется расчет на обратный момент" & vbCrLf
                ' In DesignMode 0 the tension-zone width is forced to 1 before use. This
                ' overwrites ReinforcementArea for any code that reads it afterwards.
                If DesignMode = 0 Then ReinforcementArea = 1
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Ширина растянутой зоны Врз = В = " & Format(ReinforcementArea, "0.000") & "м" & vbCrLf
                ' The section modulus of a plain rectangle is depth squared times width over 6.
                ' Example: TotalDepth 0.6 and width 1 give 0.36 / 6 = 0.06.
                x1 = TotalDepth ^ 2 * ReinforcementArea / 6
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Выполняем проверку на способность бетона воспринять момент Мр,ом" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "без продольной арматуры (СП63.13330.2018 формула 7.8)" & vbCrLf
                ' The printed limit is f(_rowIndex, 131) * x1. The test on the next line also
                ' multiplies by Val(KstMenuItem.Text), so the printed and tested limits are equal
                ' only when that factor is 1. Val returns 0 for non-numeric menu text, which makes
                ' every positive moment fail.
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Мр,ом <= Rbt*Врз*h1*h1/6 = " & Format(f(_rowIndex, 131) * x1, "0.000") & "тм" & vbCrLf
                If _momentAtSectionA <= f(_rowIndex, 131) * x1 * Val(KstMenuItem.Text) Then
                    If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Условие выполняется" & vbCrLf
                    ' nkipmb1 is the utilisation moment / (f * x1) without the menu factor, and it
                    ' is set the same way whether the check passes or fails. Example: Мр,ом 3.0
                    ' against f * x1 = 6.0 gives 0.5. Only irno records the outcome.
                    nkipmb1 = _momentAtSectionA / f(_rowIndex, 131) / x1
                    irno = 0
                Else
                    If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Условие не выполняется" & vbCrLf
                    nkipmb1 = _momentAtSectionA / f(_rowIndex, 131) / x1
                    irno = 1
                End If
            Else
                ' With no positive reverse moment, the utilisation values and the failure flag are
                ' cleared for section 1-1.
                nkipmb1 = 0
                nkipm1 = 0
                irno = 0
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Мр,ом = " & Format(_momentAtSectionA, "0.000") & "тм <= 0 - расчет на обратный момент не производим" & vbCrLf
            End If

            ' _shearQ is printed as it arrived, before the adjustments below.
            If _shearQ <> 0 Then
                _reportText = _reportText & "Расчетная поперечная сила от G,Lc1 в сечении 1-1 Qр = B*((Gmax,A+G,Lс1)*Lс1/2)= " & Format(_shearQ, "0.000") & "т" & vbCrLf
            End If
            ' Qр is raised to Qр,qy - Qрmin only when that difference exceeds both the current
            ' shear and the ground shear, and the reverse moment is positive. ngmax11 is then
            ' rederived as shear per unit span. A zero Span gives an infinite or undefined Single,
            ' not an exception.
            If _shearQ < ShearAt1010 - ShearAt111 And _momentAtSectionA > 0 And _shearAtSectionA < ShearAt1010 - ShearAt111 Then
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Окончательное значение Qр принимаем Qр = Qр,qy-Qрmin = " & Format(ShearAt1010 - ShearAt111, "0.000") & "т" & vbCrLf
                _shearQ = ShearAt1010 - ShearAt111
                ngmax11 = _shearQ / Span
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "При нагрузках на плитную часть от веса грунта, собственного веса плитной части " & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "и полезной нагрузки принимаем значение Gmax,A = Qр/Lc1 = " & Format(_shearQ / Span, "0.000") & "т/м" & vbCrLf
            End If

            ' The final shear is never below the ground-pressure shear. When the ground shear was
            ' zeroed earlier this comparison has no effect unless _shearQ is negative.
            If _shearQ < _shearAtSectionA Then
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Окончательное принимаем Qр = Qр,дг" & vbCrLf
                _shearQ = _shearAtSectionA
            End If

            _reportText = _reportText & "Рабочая высота сечения для расчета нижней сетки h0 = " & Format(_effectiveDepth, "0.000") & "м" & vbCrLf
            ' For section 1-1 the shear design width is the full foundation width.
            _reportText = _reportText & "Расчетная ширина сечения для расчета по поперечной силе Bр = B = " & Format(FoundationWidth, "0.000") & "м" & vbCrLf
        End If
        ' Section 2-2 has a two-layer cross-section. Its descriptive and formula lines are written
        ' for any iris value; only the lines tied to iris = 4 and MenuItem09 are filtered.
        If DesignSubMode = 2 Then
            _reportText = _reportText & vbCrLf & "*** Сечение 2-2 ***" & vbCrLf
            _reportText = _reportText & "Вылет ступени Lc2= " & Format(Span, "0.000") & "м" & vbCrLf

            _reportText = _reportText & "Значение MAX напряжения на расстоянии Lc2 от края подошвы (без учета Yh1 и qпол) :" & vbCrLf
            _reportText = _reportText & "G,Lc2 = Gmax,A-(Gmax,A-Gmin,A)*Lc2/A = " & Format(ngmin11, "0.000") & "т/м2" & vbCrLf
            _reportText = _reportText & "Значение среднего напряжения на участке Lc2 (без учета Yh1 и qпол) :" & vbCrLf
            _reportText = _reportText & "Gср,Lc = (Gmax,A+G,Lc2)/2 = " & Format(ngsr_lc, "0.000") & "т/м2" & vbCrLf
            _reportText = _reportText & "Значение MIN напряжения на расстоянии Lc2 от края подошвы (с учетом Yh1 и qпол) :" & vbCrLf
            _reportText = _reportText & "Gmin,Lc2 = Gmin,a+(Gmax,a-Gmin,a)*Lc2/A = " & Format(ngmin111, "0.000") & "т/м2" & vbCrLf
            If Moment > 0 Then
                _reportText = _reportText & "Расчетный момент от G,Lc2 в сечении 2-2 Мр=B*(G,Lc2*Lc2*Lc2/2+(Gmax,A-G,Lc2)*Lc2*Lc2/3)= " & Format(Moment, "0.000") & "тм" & vbCrLf
            End If
            If Moment = 0 And (ngmin11 <= 0 Or ngmax11 <= 0) Then _reportText = _reportText & "Принимаем расчетный момент от G,Lc2 в сечении 2-2 Мр = 0тм" & vbCrLf
            If ngmin111 <= 0 Then
                _reportText = _reportText & "Расчетный момент от Gmin,Lc2 в сечении 2-2:" & vbCrLf
                _reportText = _reportText & "Мрmin = -B*(|Gmin,Lc2|*Lc2*Lc2/2+(|Gmin,a|-|Gmin,Lc2|)*Lc2*Lc2/3)= " & Format(MomentAt111, "0.000") & "тм" & vbCrLf
            End If
            If ngmin111 > 0 And StressAt100 < 0 Then
                _reportText = _reportText & "Расчетный момент от Gmin,Lc2 в сечении 2-2:" & vbCrLf
                _reportText = _reportText & "Мрmin=B*(Gmin,Lc2*(Lc2-Lx)*(Lc2-Lx)/6-|Gmin,a|*Lx/2*(Lc2-Lx+Lx*2/3))= " & Format(MomentAt111, "0.000") & "тм," & vbCrLf
                _reportText = _reportText & "где Lx = Lc2*|Gmin,a|/(|Gmin,a|+Gmin,Lc2) = " & Format(DistanceAt1112, "0.000") & "м" & vbCrLf
            End If
            If ngmin111 > 0 And StressAt100 >= 0 Then
                _reportText = _reportText & "Расчетный момент от Gmin,Lc2 в сечении 2-2:" & vbCrLf
                _reportText = _reportText & "Мрmin=B*(Gmin,a*Lc2*Lc2/2+(Gmin,Lc2-Gmin,a)*Lc2*Lc2/6)= " & Format(MomentAt111, "0.000") & "тм" & vbCrLf
            End If
            _reportText = _reportText & "Расчетная поперечная сила от Gmin,Lc2 в сечении 2-2:" & vbCrLf
            _reportText = _reportText & "Qрmin = 2*Мрmin/Lc2 = " & Format(ShearAt111, "0.000") & "т" & vbCrLf
            nr1 = ""
            nr2 = ""
            If fmadop > 0 Then
                _reportText = _reportText & "Расчетный момент от заданных дополнительных нагрузок в сечении 2-2 Мр,qy(д) = " & Format(fmadop, "0.000") & "тм" & vbCrLf
                nr2 = "+Mр,qy(д)"
            End If
            If fndop > 0 Then
                _reportText = _reportText & "Расчетная поперечная сила от заданных дополнительных нагрузок в сечении 2-2 Qр,qy(д) = " & Format(fndop, "0.000") & "т" & vbCrLf
                nr1 = "+Qр,qy(д)"
            End If
            nr3 = "Yh1"
            _reportText = _reportText & "Расчетный момент от qпол и Yh1 в сечении 2-2 Мр,qy = B*Lc2*(hz*" & nr3 & "*1.15+qпол)*Lc2/2" & nr2 & " = " & Format(MomentAt1010, "0.000") & "тм" & vbCrLf
            _reportText = _reportText & "Расчетная поперечная сила от qпол и Yh1 в сечении 2-2 Qр,qy = B*Lc2*(hz*" & nr3 & "*1.15+qпол)" & nr1 & " = " & Format(ShearAt1010, "0.000") & "т" & vbCrLf

            ' Here the ground shear is kept only when _layerHeight3 is 0, that is, when the slab
            ' has no third layer.
            If _shearAtSectionA > 0 And _layerHeight3 = 0 Then
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Расчетный поперечная сила от давления грунта на плиту между подколонниками:" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Qр,дг = B*Gmax,A*Ап*Ап/2 = " & Format(_shearAtSectionA, "0.000") & "т" & vbCrLf
            Else
                _shearAtSectionA = 0
            End If

            ' The same rule as 1-1 applies: Мр,ом becomes the larger of the ground moment and
            ' MomentAt1010 - MomentAt111, written into _momentAtSectionA.
            If _momentAtSectionA > 0 And _layerHeight3 = 0 Then
                'Расчетный момент от давления грунта на плиту между подколонниками
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Расчетный момент от давления грунта на плиту между подколонниками:" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Мр,дг = B*Gmax,A*Ап*Ап/8 = " & Format(_momentAtSectionA, "0.000") & "тм" & vbCrLf
                If _momentAtSectionA > MomentAt1010 - MomentAt111 Then
                    If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "При Мр,дг > Мр,qy - Мрmin принимаем для расчета на обратный момент Мр,ом = Мр,дг" & vbCrLf
                Else
                    If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "При Мр,дг <= Мр,qy - Мрmin принимаем для расчета на обратный момент Мр,ом = Мр,qy - Мрmin" & vbCrLf
                    _momentAtSectionA = MomentAt1010 - MomentAt111
                End If
            Else
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Принимаем для расчета на обратный момент Мр,ом = Мр,qy - Мрmin" & vbCrLf
                _momentAtSectionA = MomentAt1010 - MomentAt111
            End If

            If _momentAtSectionA > 0 Then
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Мр,ом = " & Format(_momentAtSectionA, "0.000") & "тм > 0 - требуется расчет на обратный момент" & vbCrLf
                ' ReinforcementArea is used as supplied: the width B less the first-step offsets
                ' Lb1 and Lb1'. It is not reset to 1 here as in 1-1.
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Ширина растянутой зоны Врз = В-Lb1-Lb1' = " & Format(ReinforcementArea, "0.000") & "м" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Вычисляем расстояние от подошвы до нулевой линии:" & vbCrLf
                ' Neutral-axis depth from the sole is the area-weighted centroid of two stacked
                ' rectangles. Example: B 3, h1 0.3, Врз 1.8, h2 0.3 gives (0.27 + 0.486) / 2 /
                ' (0.9 + 0.54) = 0.2625.
                x1 = (FoundationWidth * _layerHeight1 ^ 2 + ReinforcementArea * _layerHeight2 * (2 * _layerHeight1 + _layerHeight2)) / 2 / (FoundationWidth * _layerHeight1 + ReinforcementArea * _layerHeight2)
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "X = (B*h1*h1+Врз*h2*(2*h1+h2))/2/(B*h1+Врз*h2) = " & Format(x1, "0.00000") & "м" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Вычисляем момент инерции сечения :" & vbCrLf
                ' Moment of inertia about that axis is each layer's own b*h³/12 plus its area
                ' times the squared offset of its centre (parallel-axis rule). With the numbers
                ' above: 0.0108 + 0.01139 + 0.01898 = 0.041175.
                K = (FoundationWidth * _layerHeight1 ^ 3 + ReinforcementArea * _layerHeight2 ^ 3) / 12 + FoundationWidth * _layerHeight1 * (x1 - _layerHeight1 / 2) ^ 2 + ReinforcementArea * _layerHeight2 * (_layerHeight2 / 2 + _layerHeight1 - x1) ^ 2
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Jx = (B*h1*h1*h1+Врз*h2*h2*h2)/12+B*h1*(X-h1/2)*(X-h1/2)+Врз*h2*(h2/2+h1-X)*(h2/2+h1-X) = " & Format(K, "0.00000") & "м4" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Вычисляем момент сопротивления сечения для крайнего растянутого волокна:" & vbCrLf
                ' x1 is reused. Dividing by the distance from the axis to the top fibre gives the
                ' section modulus for the extreme tension fibre, for example 0.041175 / 0.3375 ≈
                ' 0.122.
                x1 = K / (_layerHeight1 + _layerHeight2 - x1)
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Wpl = Jx/(h1+h2-X) = " & Format(x1, "0.00000") & "м3" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Выполняем проверку на способность бетона воспринять момент Мр,ом" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "без продольной арматуры (СП63.13330.2018 формула 7.8)" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Мр,ом <= Rbt*Wpl = " & Format(f(_rowIndex, 131) * x1, "0.000") & "тм" & vbCrLf
                ' Unlike 1-1, the utilisation only replaces nkipmb1 when it is larger, so nkipmb1
                ' keeps the worst ratio across the sections processed. irno still reflects only
                ' this section's result.
                If _momentAtSectionA <= f(_rowIndex, 131) * x1 * Val(KstMenuItem.Text) Then
                    If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Условие выполняется" & vbCrLf
                    pp = _momentAtSectionA / f(_rowIndex, 131) / x1
                    If pp > nkipmb1 Then nkipmb1 = pp
                    irno = 0
                Else
                    If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Условие не выполняется" & vbCrLf
                    pp = _momentAtSectionA / f(_rowIndex, 131) / x1
                    If pp > nkipmb1 Then nkipmb1 = pp
                    irno = 1
                End If
            Else
                ' In this branch _momentAtSectionA always equals MomentAt1010 - MomentAt111,
                ' because a positive ground moment would have reached the other branch. Printing
                ' the difference therefore shows the same value.
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Мр,ом = " & Format(MomentAt1010 - MomentAt111, "0.000") & "тм <= 0 - расчет на обратный момент не производим" & vbCrLf
            End If

            If _shearQ <> 0 Then _reportText = _reportText & "Расчетная поперечная сила от G,Lc2 в сечении 2-2 Qр = B*((Gmax,A+G,Lс2)*Lс2/2)= " & Format(_shearQ, "0.000") & "т" & vbCrLf
            ' This guard uses MomentAt1010 - MomentAt111 directly instead of _momentAtSectionA.
            ' Section 1-1 tests _momentAtSectionA, which can be the larger ground moment.
            If _shearQ < ShearAt1010 - ShearAt111 And MomentAt1010 - MomentAt111 > 0 And _shearAtSectionA < ShearAt1010 - ShearAt111 Then
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Окончательное значение Qр принимаем Qр = Qр,qy-Qрmin = " & Format(ShearAt1010 - ShearAt111, "0.000") & "т" & vbCrLf
                _shearQ = ShearAt1010 - ShearAt111
                ngmax11 = _shearQ / Span
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "При нагрузках на плитную часть от веса грунта, собственного веса плитной части " & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "и полезной нагрузки принимаем значение Gmax,A = Qр/Lc2 = " & Format(_shearQ / Span, "0.000") & "т/м" & vbCrLf
            End If

            If _shearQ < _shearAtSectionA Then
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Окончательное принимаем Qр = Qр,дг" & vbCrLf
                ' As in 1-1, the final Qр is at least the ground-pressure shear.
                _shearQ = _shearAtSectionA
            End If

            _reportText = _reportText & "Рабочая высота сечения h0 = " & Format(_effectiveDepth, "0.000") & "м" & vbCrLf
            _reportText = _reportText & "Расчетная ширина сечения для расчета по поперечной силе: " & vbCrLf
            ' The value held in EffectiveHeight is printed as the width Bр, weighted by the layer
            ' areas.
            _reportText = _reportText & "Bр = B*(B*h1+(B-Lb1-Lb1')*h2)/(B*(h1+h2))= " & Format(EffectiveHeight, "0.000") & "м" & vbCrLf
        End If
        'Расчет по сечения 3-3---------------------------------------------------------
        If DesignSubMode = 3 Then
            _reportText = _reportText & vbCrLf & "*** Сечение 3-3 ***" & vbCrLf
            _reportText = _reportText & "Вылет ступени Lc3 = " & Format(Span, "0.000") & "м" & vbCrLf
            _reportText = _reportText & "Значение MAX напряжения на расстоянии Lc3 от края подошвы (без учета Yh1 и qпол) :" & vbCrLf
            _reportText = _reportText & "G,Lc3 = Gmax,A-(Gmax,A-Gmin,A)*Lc3/A = " & Format(ngmin11, "0.000") & "т/м2" & vbCrLf
            _reportText = _reportText & "Значение среднего напряжения на участке Lc3 (без учета Yh1 и qпол) :" & vbCrLf
            _reportText = _reportText & "Gср,Lc = (Gmax,A+G,Lc3)/2 = " & Format(ngsr_lc, "0.000") & "т/м2" & vbCrLf
            _reportText = _reportText & "Значение MIN напряжения на расстоянии Lc3 от края подошвы (c учетом Yh1 и qпол) :" & vbCrLf
            _reportText = _reportText & "Gmin,Lc3 = Gmin,a+(Gmax,a-Gmin,a)*Lc3/A = " & Format(ngmin111, "0.000") & "т/м2" & vbCrLf
            If Moment > 0 Then
                _reportText = _reportText & "Расчетный момент от G,Lc3 в сечении 3-3 Мр=B*(G,Lc3*Lc3*Lc3/2+(Gmax,A-G,Lc3)*Lc3*Lc3/3)= " & Format(Moment, "0.000") & "тм" & vbCrLf
            End If
            If Moment = 0 And (ngmin11 <= 0 Or ngmax11 <= 0) Then _reportText = _reportText & "Принимаем расчетный момент от G,Lc3 в сечении 3-3 Мр = 0тм" & vbCrLf
            If ngmin111 <= 0 Then
                _reportText = _reportText & "Расчетный момент от Gmin,Lc3 в сечении 3-3:" & vbCrLf
                _reportText = _reportText & "Мрmin = -B*(|Gmin,Lc3|*Lc3*Lc3/2+(|Gmin,a|-|Gmin,Lc3|)*Lc3*Lc3/3)= " & Format(MomentAt111, "0.000") & "тм" & vbCrLf
            End If
            If ngmin111 > 0 And StressAt100 < 0 Then
                _reportText = _reportText & "Расчетный момент от Gmin,Lc3 в сечении 3-3:" & vbCrLf
                _reportText = _reportText & "Мрmin=B*(Gmin,Lc3*(Lc3-Lx)*(Lc3-Lx)/6-|Gmin,a|*Lx/2*(Lc3-Lx+Lx*2/3))= " & Format(MomentAt111, "0.000") & "тм," & vbCrLf
                _reportText = _reportText & "где Lx = Lc3*|Gmin,a|/(|Gmin,a|+Gmin,Lc3) = " & Format(DistanceAt1112, "0.000") & "м" & vbCrLf
            End If
            If ngmin111 > 0 And StressAt100 >= 0 Then
                _reportText = _reportText & "Расчетный момент от Gmin,Lc3 в сечении 3-3:" & vbCrLf
                _reportText = _reportText & "Мрmin=B*(Gmin,a*Lc3*Lc3/2+(Gmin,Lc3-Gmin,a)*Lc3*Lc3/6)= " & Format(MomentAt111, "0.000") & "тм" & vbCrLf
            End If
            _reportText = _reportText & "Расчетная поперечная сила от Gmin,Lc3 в сечении 3-3:" & vbCrLf
            _reportText = _reportText & "Qрmin = 2*Мрmin/Lc3 = " & Format(ShearAt111, "0.000") & "т" & vbCrLf
            nr1 = ""
            nr2 = ""
            If fmadop > 0 Then
                _reportText = _reportText & "Расчетный момент от заданных дополнительных нагрузок в сечении 3-3 Мр,qy(д) = " & Format(fmadop, "0.000") & "тм" & vbCrLf
                nr2 = "+Mр,qy(д)"
            End If
            If fndop > 0 Then
                _reportText = _reportText & "Расчетная поперечная сила от заданных дополнительных нагрузок в сечении 3-3 Qр,qy(д) = " & Format(fndop, "0.000") & "т" & vbCrLf
                nr1 = "+Qр,qy(д)"
            End If
            nr3 = "Yh1"
            _reportText = _reportText & "Расчетный момент от qпол и Yh1 в сечении 3-3 Мр,qy = B*Lc3*(hz*" & nr3 & "*1.15+qпол)*Lc3/2" & nr2 & " = " & Format(MomentAt1010, "0.000") & "тм" & vbCrLf
            _reportText = _reportText & "Расчетная поперечная сила от qпол и Yh1 в сечении 3-3 Qр,qy = B*Lc3*(hz*" & nr3 & "*1.15+qпол)" & nr1 & " = " & Format(ShearAt1010, "0.000") & "т" & vbCrLf

            ' In 3-3 the ground shear is kept whenever it is positive, with no layer-height
            ' condition.
            If _shearAtSectionA > 0 Then
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Расчетный поперечная сила от давления грунта на плиту между подколонниками:" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Qр,дг = B*Gmax,A*Ап*Ап/2 = " & Format(_shearAtSectionA, "0.000") & "т" & vbCrLf
            Else
                _shearAtSectionA = 0
            End If
            ' The same selection applies: Мр,ом is the larger of the ground moment and Мр,qy -
            ' Мрmin, stored in _momentAtSectionA.
            If _momentAtSectionA > 0 Then
                'Расчетный момент от давления грунта на плиту между подколонниками
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Расчетный момент от давления грунта на плиту между подколонниками:" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Мр,дг = B*Gmax,A*Ап*Ап/8 = " & Format(_momentAtSectionA, "0.000") & "тм" & vbCrLf
                If _momentAtSectionA > MomentAt1010 - MomentAt111 Then
                    If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "При Мр,дг > Мр,qy - Мрmin принимаем для расчета на обратный момент Мр,ом = Мр,дг" & vbCrLf
                Else
                    If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "При Мр,дг <= Мр,qy - Мрmin принимаем для расчета на обратный момент Мр,ом = Мр,qy - Мрmin" & vbCrLf
                    _momentAtSectionA = MomentAt1010 - MomentAt111
                End If
            Else
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Принимаем для расчета на обратный момент Мр,ом = Мр,qy - Мрmin" & vbCrLf
                _momentAtSectionA = MomentAt1010 - MomentAt111
            End If
            If _momentAtSectionA > 0 Then
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Мр,ом = " & Format(_momentAtSectionA, "0.000") & "тм > 0 - требуется расчет на обратный момент" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Ширина растянутой зоны Врз = В-Lb1-Lb1'-Lb2-Lb2' = " & Format(ReinforcementArea, "0.000") & "м" & vbCrLf
                ' The modulus is again a plain rectangle. TotalDepth spans h1+h2+h3 and
                ' ReinforcementArea is the width left after both steps' offsets. Example: depth
                ' 0.9 and width 1.2 give 0.81 * 1.2 / 6 = 0.162.
                x1 = TotalDepth ^ 2 * ReinforcementArea / 6
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Wpl = (h1+h2+h3)^2*Bрз/6 = " & Format(x1, "0.00000") & "м3" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Выполняем проверку на способность бетона воспринять момент Мр,ом" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "без продольной арматуры (СП63.13330.2018 формула 7.8)" & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Мр,ом <= Rbt*Wpl = " & Format(f(_rowIndex, 131) * x1, "0.000") & "тм" & vbCrLf
                ' The test is the same as in 2-2: the menu factor applies only to the test, and
                ' nkipmb1 keeps the larger utilisation.
                If _momentAtSectionA <= f(_rowIndex, 131) * x1 * Val(KstMenuItem.Text) Then
                    If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Условие выполняется" & vbCrLf
                    pp = _momentAtSectionA / f(_rowIndex, 131) / x1
                    If pp > nkipmb1 Then nkipmb1 = pp
                    irno = 0
                Else
                    If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Условие не выполняется" & vbCrLf
                    pp = _momentAtSectionA / f(_rowIndex, 131) / x1
                    If pp > nkipmb1 Then nkipmb1 = pp
                    irno = 1
                End If
            Else
                ' Here too _momentAtSectionA equals the printed difference whenever this branch
                ' runs.
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Мр,ом = " & Format(MomentAt1010 - MomentAt111, "0.000") & "тм <= 0 - расчет на обратный момент не производим" & vbCrLf
            End If
            If _shearQ <> 0 Then _reportText = _reportText & "Расчетная поперечная сила от G,Lc3 в сечении 3-3 Qр = B*((Gmax,A+G,Lс3)*Lс3/2)= " & Format(_shearQ, "0.000") & "т" & vbCrLf

            ' Qр is replaced by Qр,qy - Qрmin under the same three conditions as in 2-2, and
            ' ngmax11 is recomputed from the new shear divided by Span.
            If _shearQ < ShearAt1010 - ShearAt111 And MomentAt1010 - MomentAt111 > 0 And _shearAtSectionA < ShearAt1010 - ShearAt111 Then
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Окончательное значение Qр принимаем Qр = Qр,qy-Qрmin = " & Format(ShearAt1010 - ShearAt111, "0.000") & "т" & vbCrLf
                _shearQ = ShearAt1010 - ShearAt111
                ngmax11 = _shearQ / Span
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "При нагрузках на плитную часть от веса грунта, собственного веса плитной части " & vbCrLf
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "и полезной нагрузки принимаем значение Gmax,A = Qр/Lc3 = " & Format(_shearQ / Span, "0.000") & "т/м" & vbCrLf
            End If
            ' The last adjustment makes the ground shear a floor on the final Qр for section 3-3.
            If _shearQ < _shearAtSectionA Then
                If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText & "Окончательное принимаем Qр = Qр,дг" & vbCrLf
                _shearQ = _shearAtSectionA
            End If

            _reportText = _reportText & "Рабочая высота сечения h0 = " & Format(_effectiveDepth, "0.000") & "м" & vbCrLf
            _reportText = _reportText & "Расчетная ширина сечения для расчета по поперечной силе :" & vbCrLf
            ' Bр is the printed form of the value in EffectiveHeight, weighted across all three
            ' layers' widths and heights.
            _reportText = _reportText & "Bр = B*(B*h1+(B-Lb1-Lb1')*h2+(B-Lb1-Lb1'-Lb2-Lb2')*h3)/(B*(h1+h2+h3))= " & Format(EffectiveHeight, "0.000") & "м" & vbCrLf
        End If
    End Sub

End Class
