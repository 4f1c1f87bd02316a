' Writes the calculation report for one stepped section of the foundation plate (section 4-4, 5-5
' or 6-6) and settles the reverse-moment and shear values that the rest of the class reads
' afterwards. The stresses, moments and shears arrive already computed in class fields, and otch1
' mostly formats them into _reportText, choosing which formula line to print from the signs of
' those values. Each section then picks a reverse moment and checks it against the concrete
' capacity times the factor in KstMenuItem. The worst utilization is kept in nkipmb1 and the last
' pass/fail in irno. Along the way it may overwrite _shearQ, ngmax11, ShearVsB and MomentVsB, so
' callers must fill those fields before the call and see changed values after it.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Friend Class Fund
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' The three section blocks are tested independently, and the first one uses Or. With
	''' DesignMode = 0 and DesignSubMode 2 or 3, section 4-4 is therefore written first, followed by
	''' the 5-5 or 6-6 block.
	''' </summary>
	Private Sub otch1()
		' sectionModulus is filled differently per section: a plain rectangle for 4-4 and 6-6, and
		' a two-layer section for 5-5. ratio is the utilization before the KstMenuItem factor is
		' applied.
		Dim inertia, neutralAxis, ratio, sectionModulus As Single
		Dim vo, tyr, pma As String
		
		' When DesignMode = 0, irno and both running maxima are cleared first, so the values left
		' afterwards describe this call only. In other modes nkipmb1 keeps growing across calls.
		If DesignSubMode = 1 Or DesignMode = 0 Then
			If DesignMode = 0 Then
				irno = 0
				nkipm1 = 0
				nkipmb1 = 0
			End If
			' In section 4-4 almost every report line is gated on iris = 4. With any other iris
			' value the numbers are still settled, but only the lines at the end of the block
			' reach the report.
			If iris = 4 Then _reportText = _reportText + vbCrLf + "*** Сечение 4-4 ***" + vbCrLf
			If iris = 4 Then _reportText = _reportText + "Вылет ступени Lc4= " + Format(Span, "0.000") + "м" + vbCrLf
			If iris = 4 Then _reportText = _reportText + "Значение MAX напряжения на расстоянии Lc4 от края подошвы (без учета Yh1 и qпол) :" + vbCrLf
			
			' sys9 takes the value of sys8 only in the iris = 4 case, before any moment text is
			' written.
			If iris = 4 Then sys9 = sys8
			
			If iris = 4 Then _reportText = _reportText + "G,Lc4 = Gmax,B-(Gmax,B-Gmin,B)*Lc4/B = " + Format(ngmin11, "0.000") + "т/м2" + vbCrLf
			If iris = 4 Then _reportText = _reportText + "Значение среднего напряжения на участке Lc4 (без учета Yh1 и qпол) :" + vbCrLf
			If iris = 4 Then _reportText = _reportText + "Gср,Lc = (Gmax,B+G,Lc4)/2 = " + Format(ngsr_lc, "0.000") + "т/м2" + vbCrLf
			If iris = 4 Then _reportText = _reportText + "Значение MIN напряжения на расстоянии Lc4 от края подошвы (c учетом Yh1 и qпол) :" + vbCrLf
			If iris = 4 Then _reportText = _reportText + "Gmin,Lc4 = Gmin,b+(Gmax,b-Gmin,b)*Lc4/B = " + Format(ngmin111, "0.000") + "т/м2" + vbCrLf
			
			If Moment > 0 Then
				If iris = 4 Then _reportText = _reportText + "Расчетный момент от G,Lc4 в сечении 4-4 Мр=A*(G,Lc4*Lc4*Lc4/2+(Gmax,B-G,Lc4)*Lc4*Lc4/3)= " + Format(Moment, "0.000") + "тм" + vbCrLf
			End If
			
			' A zero Moment is reported explicitly only when one of the stresses is non-positive.
			' With Moment = 0 and both stresses positive, no Мр line appears at all.
			If Moment = 0 And (ngmin11 <= 0 Or ngmax11 <= 0) Then
				If iris = 4 Then _reportText = _reportText + "Принимаем расчетный момент от G,Lc4 в сечении 4-4 Мр = 0тм" + vbCrLf
			End If
			
			' The three tests on ngmin111 and StressAt100 are mutually exclusive. Exactly one
			' Мрmin formula is printed: all-negative stress, stress changing sign inside the
			' overhang, or all-positive stress. The MomentAt111 value itself is computed
			' elsewhere.
			If ngmin111 <= 0 Then
				If iris = 4 Then _reportText = _reportText + "Расчетный момент от Gmin,Lc4 в сечении 4-4:" + vbCrLf
				If iris = 4 Then _reportText = _reportText + "Мрmin = -A*(|Gmin,Lc4|*Lc4*Lc4/2+(|Gmin,b|-|Gmin,Lc4|)*Lc4*Lc4/3)= " + Format(MomentAt111, "0.000") + "тм" + vbCrLf
			End If
			
			' Here the stress changes sign within the step, and Lx locates the zero point by
			' similar triangles. For example, with Lc4 = 1.2, |Gmin,b| = 2 and Gmin,Lc4 = 4, the
			' printed formula gives Lx = 1.2*2/6 = 0.4 m.
			If ngmin111 > 0 And StressAt100 < 0 Then
				If iris = 4 Then _reportText = _reportText + "Расчетный момент от Gmin,Lc4 в сечении 4-4:" + vbCrLf
				If iris = 4 Then _reportText = _reportText + "Мрmin=A*(Gmin,Lc4*(Lc4-Lx)*(Lc4-Lx)/6-|Gmin,b|*Lx/2*(Lc4-Lx+Lx*2/3))= " + Format(MomentAt111, "0.000") + "тм," + vbCrLf
				If iris = 4 Then _reportText = _reportText + "где Lx = Lc4*|Gmin,b|/(|Gmin,b|+Gmin,Lc4) = " + Format(DistanceAt1112, "0.000") + "м" + vbCrLf
			End If
			
			If ngmin111 > 0 And StressAt100 >= 0 Then
				If iris = 4 Then _reportText = _reportText + "Расчетный момент от Gmin,Lc4 в сечении 4-4:" + vbCrLf
				If iris = 4 Then _reportText = _reportText + "Мрmin=A*(Gmin,b*Lc4*Lc4/2+(Gmin,Lc4-Gmin,b)*Lc4*Lc4/6)= " + Format(MomentAt111, "0.000") + "тм" + vbCrLf
			End If
			
			If iris = 4 Then _reportText = _reportText + "Расчетная поперечная сила от Gmin,Lc4 в сечении 4-4:" + vbCrLf
			If iris = 4 Then _reportText = _reportText + "Qрmin = 2*Мрmin/Lc4 = " + Format(ShearAt111, "0.000") + "т" + vbCrLf
			
			' vo and tyr are text suffixes only. They add "+Qр,qy(д)" or "+Mр,qy(д)" to the
			' printed formula when extra loads exist, while the totals MomentAt1010 and
			' ShearAt1010 already come from elsewhere.
			vo = ""
			tyr = ""
			
			If fmbdop > 0 Then
				If iris = 4 Then _reportText = _reportText + "Расчетный момент от заданных дополнительных нагрузок в сечении 4-4 Мр,qy(д) = " + Format(fmbdop, "0.000") + "тм" + vbCrLf
				tyr = "+Mр,qy(д)"
			End If
			
			If fndop > 0 Then
				If iris = 4 Then _reportText = _reportText + "Расчетная поперечная сила от заданных дополнительных нагрузок в сечении 4-4 Qр,qy(д) = " + Format(fndop, "0.000") + "т" + vbCrLf
				vo = "+Qр,qy(д)"
			End If
			
			' pma is always "Yh1", so the formula text is the same in every section.
			pma = "Yh1"
			
			If iris = 4 Then _reportText = _reportText + "Расчетный момент от qпол и Yh1 в сечении 4-4 Мр,qy = A*Lc4*(hz*" + pma + "*1.15+qпол)*Lc4/2" + tyr + " = " + Format(MomentAt1010, "0.000") + "тм" + vbCrLf
			If iris = 4 Then _reportText = _reportText + "Расчетная поперечная сила от qпол и Yh1 в сечении 4-4 Qр,qy = A*Lc4*(hz*" + pma + "*1.15+qпол)" + vo + " = " + Format(ShearAt1010, "0.000") + "т" + vbCrLf
			
			' Shear from soil pressure between the sub-columns is kept only when _layerHeight2 is
			' zero. Otherwise ShearVsB is forced to 0 and drops out of both shear decisions
			' further down.
			If ShearVsB > 0 And _layerHeight2 = 0 Then
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Расчетный поперечная сила от давления грунта на плиту между подколонниками:" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Qр,дг = A*Gmax,B*Bп*Bп/2 = " + Format(ShearVsB, "0.000") + "т" + vbCrLf
			Else
				ShearVsB = 0
			End If
			
			' This chooses the reverse moment Мр,ом and stores it back in MomentVsB. The
			' soil-pressure moment wins only when it exceeds Мр,qy - Мрmin. Example: MomentAt1010
			' = 3 and MomentAt111 = -1 give 4, so a soil moment of 2.5 is replaced by 4, while 5
			' would be kept.
			If MomentVsB > 0 And _layerHeight2 = 0 Then
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Расчетный момент от давления грунта на плиту между подколонниками:" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Мр,дг = A*Gmax,B*Bп*Bп/8 = " + Format(MomentVsB, "0.000") + "тм" + vbCrLf
				If MomentVsB > MomentAt1010 - MomentAt111 Then
					If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "При Мр,дг > Мр,qy - Мрmin принимаем для расчета на обратный момент Мр,ом = Мр,дг" + vbCrLf
				Else
					If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "При Мр,дг <= Мр,qy - Мрmin принимаем для расчета на обратный момент Мр,ом = Мр,qy - Мрmin" + vbCrLf
					MomentVsB = MomentAt1010 - MomentAt111
				End If
			Else
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Принимаем для расчета на обратный момент Мр,ом = Мр,qy - Мрmin" + vbCrLf
				MomentVsB = MomentAt1010 - MomentAt111
			End If
			
			' A non-positive Мр,ом skips the concrete check; the else branch clears the flags
			' instead.
			If MomentVsB > 0 Then
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Мр,ом = " + Format(MomentVsB, "0.000") + "тм > 0 - требуется расчет на обратный момент" + vbCrLf
				
				' With DesignMode = 0 the tension-zone width is fixed at 1 m, overwriting
				' ReinforcementArea for later readers as well.
				If DesignMode = 0 Then ReinforcementArea = 1
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Ширина растянутой зоны Врз = A = " + Format(ReinforcementArea, "0.000") + "м" + vbCrLf
				
				' This is the elastic modulus of a rectangle, b*h²/6. For example, TotalDepth =
				' 0.6 and width 1 give 0.36/6 = 0.06 m³.
				sectionModulus = (TotalDepth ^ 2 * ReinforcementArea / 6)
				
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Выполняем проверку на способность бетона воспринять момент Мр,ом" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "без продольной арматуры (СП63.13330.2018 формула 7.8)" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Мр,ом <= Rbt*Врз*h1*h1/6 = " + Format(f(_rowIndex, 131) * sectionModulus, "0.000") + "тм" + vbCrLf
				
				' Capacity is scaled by Val(KstMenuItem.Text). If that text is not numeric, Val
				' returns 0, and because MomentVsB is positive here the check then always fails.
				If MomentVsB <= (f(_rowIndex, 131) * sectionModulus * Val(KstMenuItem.Text)) Then
					If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Условие выполняется" + vbCrLf
					' The ratio divides by the unscaled capacity, so it can exceed 1 even when the
					' scaled check passes. For example, 4 / (75 * 0.06) = 0.889. Only a larger
					' ratio replaces nkipmb1.
					ratio = MomentVsB / f(_rowIndex, 131) / sectionModulus
					If ratio > nkipmb1 Then nkipmb1 = ratio
					irno = 0
				Else
					If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Условие не выполняется" + vbCrLf
					ratio = MomentVsB / f(_rowIndex, 131) / sectionModulus
					If ratio > nkipmb1 Then nkipmb1 = ratio
					' irno records only the outcome of the last check executed, unlike nkipmb1,
					' which keeps the maximum.
					irno = 1
				End If
			Else
				' In section 4-4 both running maxima are cleared when no reverse-moment check is
				' needed. The 5-5 and 6-6 blocks leave them untouched in the same case.
				nkipmb1 = 0
				nkipm1 = 0
				irno = 0
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Мр,ом = " + Format(MomentVsB, "0.000") + "тм <= 0 - расчет на обратный момент не производим" + vbCrLf
			End If
			
			' This line and the two lines at the end of the 4-4 block are printed whatever the
			' value of iris.
			If _shearQ <> 0 Then
				_reportText = _reportText + "Расчетная поперечная сила от G,Lc4 в сечении 4-4 Qр = A*((Gmax,B+G,Lс4)*Lс4/2)= " + Format(_shearQ, "0.000") + "т" + vbCrLf
			End If
			
			' When a reverse moment exists and soil-pressure shear is smaller, the design shear is
			' raised to Qр,qy - Qрmin, and ngmax11 becomes the matching load per metre. Example: 5
			' - (-2) = 7 t replaces _shearQ = 4, and with Span = 1.4, ngmax11 = 5.
			If _shearQ < ShearAt1010 - ShearAt111 And MomentVsB > 0 And ShearVsB < ShearAt1010 - ShearAt111 Then
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Окончательное значение Qр принимаем Qр = Qр,qy-Qрmin = " + Format(ShearAt1010 - ShearAt111, "0.000") + "т" + vbCrLf
				_shearQ = ShearAt1010 - ShearAt111
				ngmax11 = _shearQ / Span
				
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "При нагрузках на плитную часть от веса грунта, собственного веса плитной части " + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "и полезной нагрузки принимаем значение Gmax,A = Qр/Lc4 = " + Format(_shearQ / Span, "0.000") + "т/м" + vbCrLf
			End If
			
			' Combined with the step above, _shearQ ends as the largest of its own value, Qр,qy -
			' Qрmin (when that applied) and ShearVsB.
			If _shearQ < ShearVsB Then
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Окончательное принимаем Qр = Qр,дг" + vbCrLf
				_shearQ = ShearVsB
			End If
			
			_reportText = _reportText + "Рабочая высота сечения h0 = " + Format(_effectiveDepth, "0.000") + "м" + vbCrLf
			_reportText = _reportText + "Расчетная ширина сечения для расчета по поперечной силе Aр = A = " + Format(BaseWidth, "0.000") + "м" + vbCrLf
		End If
		
		'*** Сечение 5-5 ***
		If DesignSubMode = 2 Then
			
			' Sections 5-5 and 6-6 print their stress, moment and shear lines unconditionally.
			' Only the reverse-moment and shear-override details depend on iris = 4 and
			' MenuItem09.
			_reportText = _reportText + vbCrLf + "*** Сечение 5-5 ***" + vbCrLf
			_reportText = _reportText + "Вылет ступени Lc5= " + Format(Span, "0.000") + "м" + vbCrLf
			_reportText = _reportText + "Значение MAX напряжения на расстоянии Lc5 от края подошвы (без учета Yh1 и qпол) :" + vbCrLf
			_reportText = _reportText + "G,Lc5 = Gmax,B-(Gmax,B-Gmin,B)*Lc5/B = " + Format(ngmin11, "0.000") + "т/м2" + vbCrLf
			_reportText = _reportText + "Значение среднего напряжения на участке Lc5 (без учета Yh1 и qпол) :" + vbCrLf
			_reportText = _reportText + "Gср,Lc = (Gmax,B+G,Lc5)/2 = " + Format(ngsr_lc, "0.000") + "т/м2" + vbCrLf
			_reportText = _reportText + "Значение MIN напряжения на расстоянии Lc5 от края подошвы (c учетом Yh1 и qпол) :" + vbCrLf
			_reportText = _reportText + "Gmin,Lc5 = Gmin,b+(Gmax,b-Gmin,b)*Lc5/B = " + Format(ngmin111, "0.000") + "т/м2" + vbCrLf
			
			If Moment > 0 Then
				_reportText = _reportText + "Расчетный момент от G,Lc5 в сечении 5-5 Мр=A*(G,Lc5*Lc5*Lc5/2+(Gmax,B-G,Lc5)*Lc5*Lc5/3)= " + Format(Moment, "0.000") + "тм" + vbCrLf
			End If
			
			If Moment = 0 And (ngmin11 <= 0 Or ngmax11 <= 0) Then
				_reportText = _reportText + "Принимаем расчетный момент от G,Lc5 в сечении 5-5 Мр = 0тм" + vbCrLf
			End If
			
			If ngmin111 <= 0 Then
				_reportText = _reportText + "Расчетный момент от Gmin,Lc5 в сечении 5-5:" + vbCrLf
				_reportText = _reportText + "Мрmin = -A*(|Gmin,Lc5|*Lc5*Lc5/2+(|Gmin,b|-|Gmin,Lc5|)*Lc5*Lc5/3)= " + Format(MomentAt111, "0.000") + "тм" + vbCrLf
			End If
			
			If ngmin111 > 0 And StressAt100 < 0 Then
				_reportText = _reportText + "Расчетный момент от Gmin,Lc5 в сечении 5-5:" + vbCrLf
				_reportText = _reportText + "Мрmin=A*(Gmin,Lc5*(Lc5-Lx)*(Lc5-Lx)/6-|Gmin,b|*Lx/2*(Lc5-Lx+Lx*2/3))= " + Format(MomentAt111, "0.000") + "тм," + vbCrLf
				_reportText = _reportText + "где Lx = Lc5*|Gmin,b|/(|Gmin,b|+Gmin,Lc5) = " + Format(DistanceAt1112, "0.000") + "м" + vbCrLf
			End If
			
			If ngmin111 > 0 And StressAt100 >= 0 Then
				_reportText = _reportText + "Расчетный момент от Gmin,Lc5 в сечении 5-5:" + vbCrLf
				_reportText = _reportText + "Мрmin=A*(Gmin,b*Lc5*Lc5/2+(Gmin,Lc5-Gmin,b)*Lc5*Lc5/6)= " + Format(MomentAt111, "0.000") + "тм" + vbCrLf
			End If
			
			_reportText = _reportText + "Расчетная поперечная сила от Gmin,Lc5 в сечении 5-5:" + vbCrLf
			_reportText = _reportText + "Qрmin = 2*Мрmin/Lc5 = " + Format(ShearAt111, "0.000") + "т" + vbCrLf
			
			vo = ""
			tyr = ""
			
			If fmbdop > 0 Then
				_reportText = _reportText + "Расчетный момент от заданных дополнительных нагрузок в сечении 5-5 Мр,qy(д) = " + Format(fmbdop, "0.000") + "тм" + vbCrLf
				tyr = "+Mр,qy(д)"
			End If
			
			If fndop > 0 Then
				_reportText = _reportText + "Расчетная поперечная сила от заданных дополнительных нагрузок в сечении 5-5 Qр,qy(д) = " + Format(fndop, "0.000") + "т" + vbCrLf
				vo = "+Qр,qy(д)"
			End If
			
			pma = "Yh1"
			
			_reportText = _reportText + "Расчетный момент от qпол и Yh1 в сечении 5-5 Мр,qy = A*Lc5*(hz*" + pma + "*1.15+qпол)*Lc5/2" + tyr + " = " + Format(MomentAt1010, "0.000") + "тм" + vbCrLf
			_reportText = _reportText + "Расчетная поперечная сила от qпол и Yh1 в сечении 5-5 Qр,qy = A*Lc5*(hz*" + pma + "*1.15+qпол)" + vo + " = " + Format(ShearAt1010, "0.000") + "т" + vbCrLf
			
			' Unlike section 4-4, the soil-pressure terms here are kept only when _layerHeight3 is
			' zero.
			If ShearVsB > 0 And _layerHeight3 = 0 Then
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Расчетный поперечная сила от давления грунта на плиту между подколонниками:" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Qр,дг = A*Gmax,B*Bп*Bп/2 = " + Format(ShearVsB, "0.000") + "т" + vbCrLf
			Else
				ShearVsB = 0
			End If
			
			If MomentVsB > 0 And _layerHeight3 = 0 Then
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Расчетный момент от давления грунта на плиту между подколонниками:" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Мр,дг = A*Gmax,B*Bп*Bп/8 = " + Format(MomentVsB, "0.000") + "тм" + vbCrLf
				If MomentVsB > MomentAt1010 - MomentAt111 Then
					If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "При Мр,дг > Мр,qy - Мрmin принимаем для расчета на обратный момент Мр,ом = Мр,дг" + vbCrLf
				Else
					If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "При Мр,дг <= Мр,qy - Мрmin принимаем для расчета на обратный момент Мр,ом = Мр,qy - Мрmin" + vbCrLf
					MomentVsB = MomentAt1010 - MomentAt111
				End If
			Else
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Принимаем для расчета на обратный момент Мр,ом = Мр,qy - Мрmin" + vbCrLf
				MomentVsB = MomentAt1010 - MomentAt111
			End If
			
			' The modulus for 5-5 treats the section as two stacked rectangles. The lower one has
			' width BaseWidth and height _layerHeight1; the upper one has width ReinforcementArea
			' and height _layerHeight2.
			If MomentVsB > 0 Then
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Мр,ом = " + Format(MomentVsB, "0.000") + "тм > 0 - требуется расчет на обратный момент" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Ширина растянутой зоны Врз = A-La1-La1' = " + Format(ReinforcementArea, "0.000") + "м" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Вычисляем расстояние от подошвы до нулевой линии:" + vbCrLf
				
				' The neutral axis is the area-weighted centroid measured from the base: sum(area
				' × centroid height) / sum(area). Example: A = 2, h1 = 0.3, Врз = 1, h2 = 0.3 give
				' (0.18 + 0.27)/2/0.9 = 0.25 m.
				neutralAxis = (BaseWidth * _layerHeight1 ^ 2 + ReinforcementArea * _layerHeight2 * (2 * _layerHeight1 + _layerHeight2)) / 2 / (BaseWidth * _layerHeight1 + ReinforcementArea * _layerHeight2)
				
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "X = (A*h1*h1+Врз*h2*(2*h1+h2))/2/(A*h1+Врз*h2) = " + Format(neutralAxis, "0.00000") + "м" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Вычисляем момент инерции сечения :" + vbCrLf
				
				' The parallel-axis theorem is applied to both rectangles. In the same example:
				' 0.081/12 + 0.6*0.01 + 0.3*0.04 = 0.02475 m⁴.
				inertia = (BaseWidth * _layerHeight1 ^ 3 + ReinforcementArea * _layerHeight2 ^ 3) / 12 + BaseWidth * _layerHeight1 * (neutralAxis - _layerHeight1 / 2) ^ 2 + ReinforcementArea * _layerHeight2 * (_layerHeight2 / 2 + _layerHeight1 - neutralAxis) ^ 2
				
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Jx = (A*h1*h1*h1+Врз*h2*h2*h2)/12+A*h1*(X-h1/2)*(X-h1/2)+Врз*h2*(h2/2+h1-X)*(h2/2+h1-X) = " + Format(inertia, "0.00000") + "м4" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Вычисляем момент сопротивления сечения для крайнего растянутого волокна:" + vbCrLf
				
				' The distance to the top fibre is h1 + h2 - X, farthest from the base. In the
				' example, 0.02475/0.35 gives about 0.0707 m³.
				sectionModulus = inertia / (_layerHeight1 + _layerHeight2 - neutralAxis)
				
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Wpl = Jx/(h1+h2-X) = " + Format(sectionModulus, "0.00000") + "м3" + vbCrLf
				
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Выполняем проверку на способность бетона воспринять момент Мр,ом" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "без продольной арматуры (СП63.13330.2018 формула 7.8)" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Мр,ом <= Rbt*Wpl = " + Format(f(_rowIndex, 131) * sectionModulus, "0.000") + "тм" + vbCrLf
				
				If MomentVsB <= (f(_rowIndex, 131) * sectionModulus * Val(KstMenuItem.Text)) Then
					If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Условие выполняется" + vbCrLf
					ratio = MomentVsB / f(_rowIndex, 131) / sectionModulus
					If ratio > nkipmb1 Then nkipmb1 = ratio
					irno = 0
				Else
					If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Условие не выполняется" + vbCrLf
					ratio = MomentVsB / f(_rowIndex, 131) / sectionModulus
					If ratio > nkipmb1 Then nkipmb1 = ratio
					irno = 1
				End If
				
			Else
				' When Мр,ом is non-positive, MomentVsB already equals Мр,qy - Мрmin, because only
				' that branch of the selection can leave it non-positive. The printed value is
				' therefore the same.
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Мр,ом = " + Format(MomentAt1010 - MomentAt111, "0.000") + "тм <= 0 - расчет на обратный момент не производим" + vbCrLf
			End If
			
			If _shearQ <> 0 Then
				_reportText = _reportText + "Расчетная поперечная сила от G,Lc5 в сечении 5-5 Qр = A*((Gmax,B+G,Lс5)*Lс5/2)= " + Format(_shearQ, "0.000") + "т" + vbCrLf
			End If
			
			' The condition tests Мр,qy - Мрmin directly rather than MomentVsB, so a soil-pressure
			' reverse moment alone does not trigger this override.
			If _shearQ < ShearAt1010 - ShearAt111 And MomentAt1010 - MomentAt111 > 0 And ShearVsB < ShearAt1010 - ShearAt111 Then
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Окончательное значение Qр принимаем Qр = Qр,qy-Qрmin = " + Format(ShearAt1010 - ShearAt111, "0.000") + "т" + vbCrLf
				_shearQ = ShearAt1010 - ShearAt111
				ngmax11 = _shearQ / Span
				
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "При нагрузках на плитную часть от веса грунта, собственного веса плитной части " + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "и полезной нагрузки принимаем значение Gmax,A = Qр/Lc5 = " + Format(_shearQ / Span, "0.000") + "т/м" + vbCrLf
			End If
			
			' Here too, ShearVsB is already 0 when _layerHeight3 is non-zero, so this raise only
			' acts when that layer height is zero.
			If _shearQ < ShearVsB Then
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Окончательное принимаем Qр = Qр,дг" + vbCrLf
				_shearQ = ShearVsB
			End If
			
			_reportText = _reportText + "Рабочая высота сечения h0 = " + Format(_effectiveDepth, "0.000") + "м" + vbCrLf
			
			_reportText = _reportText + "Расчетная ширина сечения для расчета по поперечной силе :" + vbCrLf
			' The printed width is EffectiveHeight, computed elsewhere as the depth-weighted mean
			' width. Example: A = 2, h1 = 0.3, A-La1-La1' = 1, h2 = 0.3 give 2*(0.6 + 0.3)/(2*0.6)
			' = 1.5 m.
			_reportText = _reportText + "Aр = A*(A*h1+(A-La1-La1')*h2)/(A*(h1+h2))= " + Format(EffectiveHeight, "0.000") + "м" + vbCrLf
		End If
		
		'*** Сечение 6-6 ***
		If DesignSubMode = 3 Then
			
			_reportText = _reportText + vbCrLf + "*** Сечение 6-6 ***" + vbCrLf
			_reportText = _reportText + "Вылет ступени Lc6 = " + Format(Span, "0.000") + "м" + vbCrLf
			_reportText = _reportText + "Значение MAX напряжения на расстоянии Lc6 от края подошвы (без учета Yh1 и qпол) :" + vbCrLf
			_reportText = _reportText + "G,Lc6 = Gmax,B-(Gmax,B-Gmin,B)*Lc6/B = " + Format(ngmin11, "0.000") + "т/м2" + vbCrLf
			_reportText = _reportText + "Значение среднего напряжения на участке Lc6 (без учета Yh1 и qпол) :" + vbCrLf
			_reportText = _reportText + "Gср,Lc = (Gmax,B+G,Lc6)/2 = " + Format(ngsr_lc, "0.000") + "т/м2" + vbCrLf
			_reportText = _reportText + "Значение MIN напряжения на расстоянии Lc6 от края подошвы (c учетом Yh1 и qпол) :" + vbCrLf
			_reportText = _reportText + "Gmin,Lc6 = Gmin,b+(Gmax,b-Gmin,b)*Lc6/B = " + Format(ngmin111, "0.000") + "т/м2" + vbCrLf
			
			If Moment > 0 Then
				_reportText = _reportText + "Расчетный момент от G,Lc6 в сечении 6-6 Мр=A*(G,Lc6*Lc6*Lc6/2+(Gmax,B-G,Lc6)*Lc6*Lc6/3)= " + Format(Moment, "0.000") + "тм" + vbCrLf
			End If
			
			If Moment = 0 And (ngmin11 <= 0 Or ngmax11 <= 0) Then
				_reportText = _reportText + "Принимаем расчетный момент от G,Lc6 в сечении 6-6 Мр = 0тм" + vbCrLf
			End If
			
			If ngmin111 <= 0 Then
				_reportText = _reportText + "Расчетный момент от Gmin,Lc6 в сечении 6-6:" + vbCrLf
				_reportText = _reportText + "Мрmin = -A*(|Gmin,Lc6|*Lc6*Lc6/2+(|Gmin,b|-|Gmin,Lc6|)*Lc6*Lc6/3)= " + Format(MomentAt111, "0.000") + "тм" + vbCrLf
			End If
			
			If ngmin111 > 0 And StressAt100 < 0 Then
				_reportText = _reportText + "Расчетный момент от Gmin,Lc6 в сечении 6-6:" + vbCrLf
				_reportText = _reportText + "Мрmin=A*(Gmin,Lc6*(Lc6-Lx)*(Lc6-Lx)/6-|Gmin,b|*Lx/2*(Lc6-Lx+Lx*2/3))= " + Format(MomentAt111, "0.000") + "тм," + vbCrLf
				_reportText = _reportText + "где Lx = Lc6*|Gmin,b|/(|Gmin,b|+Gmin,Lc6) = " + Format(DistanceAt1112, "0.000") + "м" + vbCrLf
			End If
			
			If ngmin111 > 0 And StressAt100 >= 0 Then
				_reportText = _reportText + "Расчетный момент от Gmin,Lc6 в сечении 6-6:" + vbCrLf
				_reportText = _reportText + "Мрmin=A*(Gmin,b*Lc6*Lc6/2+(Gmin,Lc6-Gmin,b)*Lc6*Lc6/6)= " + Format(MomentAt111, "0.000") + "тм" + vbCrLf
			End If
			
			_reportText = _reportText + "Расчетная поперечная сила от Gmin,Lc6 в сечении 6-6:" + vbCrLf
			_reportText = _reportText + "Qрmin = 2*Мрmin/Lc6 = " + Format(ShearAt111, "0.000") + "т" + vbCrLf
			
			vo = ""
			tyr = ""
			
			If fmbdop > 0 Then
				_reportText = _reportText + "Расчетный момент от заданных дополнительных нагрузок в сечении 6-6 Мр,qy(д) = " + Format(fmbdop, "0.000") + "тм" + vbCrLf
				tyr = "+Mр,qy(д)"
			End If
			
			If fndop > 0 Then
				_reportText = _reportText + "Расчетная поперечная сила от заданных дополнительных нагрузок в сечении 6-6 Qр,qy(д) = " + Format(fndop, "0.000") + "т" + vbCrLf
				vo = "+Qр,qy(д)"
			End If
			
			pma = "Yh1"
			
			_reportText = _reportText + "Расчетный момент от qпол и Yh1 в сечении 6-6 Мр,qy = A*Lc6*(hz*" + pma + "*1.15+qпол)*Lc6/2" + tyr + " = " + Format(MomentAt1010, "0.000") + "тм" + vbCrLf
			_reportText = _reportText + "Расчетная поперечная сила от qпол и Yh1 в сечении 6-6 Qр,qy = A*Lc6*(hz*" + pma + "*1.15+qпол)" + vo + " = " + Format(ShearAt1010, "0.000") + "т" + vbCrLf
			
			' Section 6-6 keeps the soil-pressure shear and moment whenever they are positive,
			' with no layer-height condition.
			If ShearVsB > 0 Then
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Расчетный поперечная сила от давления грунта на плиту между подколонниками:" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Qр,дг = A*Gmax,B*Bп*Bп/2 = " + Format(ShearVsB, "0.000") + "т" + vbCrLf
			Else
				ShearVsB = 0
			End If
			
			If MomentVsB > 0 Then
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Расчетный момент от давления грунта на плиту между подколонниками:" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Мр,дг = A*Gmax,B*Bп*Bп/8 = " + Format(MomentVsB, "0.000") + "тм" + vbCrLf
				If MomentVsB > MomentAt1010 - MomentAt111 Then
					If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "При Мр,дг > Мр,qy - Мрmin принимаем для расчета на обратный момент Мр,ом = Мр,дг" + vbCrLf
				Else
					If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "При Мр,дг <= Мр,qy - Мрmin принимаем для расчета на обратный момент Мр,ом = Мр,qy - Мрmin" + vbCrLf
					MomentVsB = MomentAt1010 - MomentAt111
				End If
			Else
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Принимаем для расчета на обратный момент Мр,ом = Мр,qy - Мрmin" + vbCrLf
				MomentVsB = MomentAt1010 - MomentAt111
			End If
			
			If MomentVsB > 0 Then
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Мр,ом = " + Format(MomentVsB, "0.000") + "тм > 0 - требуется расчет на обратный момент" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Ширина растянутой зоны Врз = В-La1-La1'-La2-La2' = " + Format(ReinforcementArea, "0.000") + "м" + vbCrLf
				
				' Section 6-6 goes back to a single rectangle of full depth TotalDepth and width
				' ReinforcementArea.
				sectionModulus = (TotalDepth ^ 2 * ReinforcementArea / 6)
				
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Wpl = (h1+h2+h3)^2*Bрз/6 = " + Format(sectionModulus, "0.00000") + "м3" + vbCrLf
				
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Выполняем проверку на способность бетона воспринять момент Мр,ом" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "без продольной арматуры (СП63.13330.2018 формула 7.8)" + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Мр,ом <= Rbt*Wpl = " + Format(f(_rowIndex, 131) * sectionModulus, "0.000") + "тм" + vbCrLf
				
				If MomentVsB <= (f(_rowIndex, 131) * sectionModulus * Val(KstMenuItem.Text)) Then
					If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Условие выполняется" + vbCrLf
					ratio = MomentVsB / f(_rowIndex, 131) / sectionModulus
					If ratio > nkipmb1 Then nkipmb1 = ratio
					irno = 0
				Else
					If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Условие не выполняется" + vbCrLf
					ratio = MomentVsB / f(_rowIndex, 131) / sectionModulus
					If ratio > nkipmb1 Then nkipmb1 = ratio
					irno = 1
				End If
				
			Else
				' As in 5-5, the flags are left as they were when no check is made.
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Мр,ом = " + Format(MomentAt1010 - MomentAt111, "0.000") + "тм <= 0 - расчет на обратный момент не производим" + vbCrLf
			End If
			
			If _shearQ <> 0 Then
				_reportText = _reportText + "Расчетная поперечная сила в сечении 6-6 Qр = A*((Gmax,B+G,Lс6)*Lс6/2)= " + Format(_shearQ, "0.000") + "т" + vbCrLf
			End If
			
			' Section 6-6 does not compare against ShearVsB, and it has no final raise of _shearQ
			' to ShearVsB, so soil-pressure shear never sets the design shear here.
			If _shearQ < ShearAt1010 - ShearAt111 And MomentAt1010 - MomentAt111 > 0 And iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "Окончательное значение Qр принимаем Qр = Qр,qy-Qрmin = " + Format(ShearAt1010 - ShearAt111, "0.000") + "т" + vbCrLf
			If _shearQ < ShearAt1010 - ShearAt111 And MomentAt1010 - MomentAt111 > 0 Then
				_shearQ = ShearAt1010 - ShearAt111
				ngmax11 = _shearQ / Span
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "При нагрузках на плитную часть от веса грунта, собственного веса плитной части " + vbCrLf
				If iris = 4 And MenuItem09.Checked = True Then _reportText = _reportText + "и полезной нагрузки принимаем значение Gmax,A = Qр/Lc6 = " + Format(_shearQ / Span, "0.000") + "т/м" + vbCrLf
			End If
			
			_reportText = _reportText + "Рабочая высота сечения h0 = " + Format(_effectiveDepth, "0.000") + "м" + vbCrLf
			
			_reportText = _reportText + "Расчетная ширина сечения для расчета по поперечной силе :" + vbCrLf
			' This is the same weighted-width idea as in 5-5, extended to three layers whose
			' widths shrink by La1/La1' and then by La2/La2'.
			_reportText = _reportText + "Aр = A*(A*h1+(A-La1-La1')*h2+(A-La1-La1'-La2-La2')*h3)/(A*(h1+h2+h3))= " + Format(EffectiveHeight, "0.000") + "м" + vbCrLf
		End If
		
	End Sub
End Class
