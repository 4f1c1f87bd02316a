' Computes bending moments and shears for a foundation cantilever and a span section, derives the
' compressed-zone design quantities, appends explanatory report text, and draws dashed
' construction lines on the drawing panel. otch4 does the numerical work and leaves its results in
' form fields. otch2, otch3 and otch5 format values that otch4 stores (ReductionFactor,
' ReinforcementRatio, ReinforcementArea) into _reportText. Results in DesignMode 0 are per unit of
' FoundationWidth and in DesignMode 1 are for the full width. DesignSubMode 1 to 3 selects how
' many layers make up the compressed section.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Reports the Am check for the lower mesh. serr is the same correction factor that otch4
	''' applies to ReductionFactor. Dividing by Val(serr) shows the uncorrected Er first: with
	''' seys6(7) checked and a base Er of 0.500, ReductionFactor holds 0.425, so 0.500 is printed
	''' and then 0.425. If several of seys6(7..9) are checked, serr keeps only the last one.
	''' </summary>
	Private Sub otch2()
		
		serr = "1"
		If f(_rowIndex, 35) = 1 And Not seys6(6).Checked Then
			If seys6(7).Checked Then serr = "0.85"
			If seys6(8).Checked Then serr = "0.7"
			If seys6(9).Checked Then serr = "0.5"
		End If
		
		' Report text is written only in DesignMode 1 with iris 4. The verdict lines also require
		' MenuItem09 to be checked, so otherwise only the values are printed.
		If DesignMode = 1 And iris = 4 Then
			_reportText = _reportText & "Определяем значение Ам (нижняя сетка):" & vbCrLf
			_reportText = _reportText & "Ам = Мр/(Rb*h0*h0*Bсз)= " & Format(AreaOfSteel, "0.000") & vbCrLf
			sys9 = sys8
			
			_reportText = _reportText & "Значение граничной относительной высоты сжатой зоны Er (СП63.13330.2018 формула 8.1):" & vbCrLf
			
			_reportText = _reportText & "Er = 0.8/(1+Rs/Es/0.0035) = " & Format(ReductionFactor / Val(serr), "0.000") & vbCrLf
			If serr <> "1" Then
				_reportText = _reportText & "Согласно требований СП 14.13330.2014 п.6.7.2 с учетом поправочного коэффициента " & serr & " Er = " & Format(ReductionFactor, "0.000") & vbCrLf
			End If

			_reportText = _reportText & "Определяем значение Аr:" & vbCrLf
			_reportText = _reportText & "Аr = Er*(1-0.5*Er)= " & Format(ReinforcementRatio, "0.000") & vbCrLf
			
			_reportText = _reportText & "Выполняем проверку условия Am < Ar:" & vbCrLf
			If AreaOfSteel >= ReinforcementRatio And MenuItem09.Checked Then
				_reportText = _reportText & "Условие не выполняется - требуется сжатая арматура" & vbCrLf
			End If
			If AreaOfSteel < ReinforcementRatio And MenuItem09.Checked Then
				_reportText = _reportText & "Условие выполняется - сжатая арматура не требуется " & vbCrLf
			End If
		End If
	End Sub
	''' <summary>
	''' Same as otch2, except for the label of the Am formula and its heading.
	''' </summary>
	Private Sub otch3()
		
		serr = "1"
		If f(_rowIndex, 35) = 1 And Not seys6(6).Checked Then
			If seys6(7).Checked Then serr = "0.85"
			If seys6(8).Checked Then serr = "0.7"
			If seys6(9).Checked Then serr = "0.5"
		End If
		
		If DesignMode = 1 And iris = 4 Then
			_reportText = _reportText & "Определяем значение Ам :" & vbCrLf
			sys9 = sys8
			
			_reportText = _reportText & "Ам = Мр/(Rb*h0*h0*Aсз)= " & Format(AreaOfSteel, "0.000") & vbCrLf
			
			_reportText = _reportText & "Значение граничной относительной высоты сжатой зоны Er (СП63.13330.2018 формула 8.1):" & vbCrLf
			_reportText = _reportText & "Er = 0.8/(1+Rs/Es/0.0035) = " & Format(ReductionFactor / Val(serr), "0.000") & vbCrLf
			If serr <> "1" Then
				_reportText = _reportText & "Согласно требований СП 14.13330.2014 п.6.7.2 с учетом поправочного коэффициента " & serr & " Er = " & Format(ReductionFactor, "0.000") & vbCrLf
			End If
			_reportText = _reportText & "Определяем значение Аr:" & vbCrLf
			_reportText = _reportText & "Аr = Er*(1-0.5*Er)= " & Format(ReinforcementRatio, "0.000") & vbCrLf
			_reportText = _reportText & "Выполняем проверку условия Am < Ar:" & vbCrLf
			If AreaOfSteel >= ReinforcementRatio And MenuItem09.Checked Then
				_reportText = _reportText & "Условие не выполняется - требуется сжатая арматура" & vbCrLf
			End If
			If AreaOfSteel < ReinforcementRatio And MenuItem09.Checked Then
				_reportText = _reportText & "Условие выполняется - сжатая арматура не требуется " & vbCrLf
			End If
		End If
	End Sub
	Private Sub otch4()
		' Linear interpolation of pressure from column 10 toward column 9 at Span along BaseWidth.
		' Example: 100 and 200 with Span 1 and BaseWidth 4 give 125.
		ngmin111 = GemPrices(_rowIndex, 10) + ((GemPrices(_rowIndex, 9) - GemPrices(_rowIndex, 10)) * (Span / BaseWidth))
		' Three cases of the trapezoidal pressure diagram over the cantilever: entirely
		' non-positive, changing sign, or entirely non-negative. Only the first case yields a
		' negative moment.
		If ngmin111 <= 0 Then
			MomentAt111 = System.Math.Abs(ngmin111) * Span ^ 2 / 2
			MomentAt111 = MomentAt111 + (System.Math.Abs(GemPrices(_rowIndex, 10)) - System.Math.Abs(ngmin111)) * Span ^ 2 / 3
			MomentAt111 = -MomentAt111 * FoundationWidth
		End If
		If ngmin111 > 0 And GemPrices(_rowIndex, 10) < 0 Then
			' Distance from the edge at which the interpolated pressure crosses zero. The moment
			' is the positive part minus the part from the negative triangle.
			DistanceAt1112 = Span * System.Math.Abs(GemPrices(_rowIndex, 10)) / (System.Math.Abs(GemPrices(_rowIndex, 10)) + ngmin111)
			MomentAt111 = (ngmin111 * (Span - DistanceAt1112) ^ 2 / 2) / 3
			MomentAt111 = MomentAt111 - ((System.Math.Abs(GemPrices(_rowIndex, 10)) * DistanceAt1112) / 2 * (Span - DistanceAt1112 + ((DistanceAt1112 * 2) / 3)))
			MomentAt111 = MomentAt111 * FoundationWidth
		End If
		If ngmin111 > 0 And GemPrices(_rowIndex, 10) >= 0 Then
			' Uniform part p10·Span²/2 plus the triangular excess ·Span²/6. Example: p10 100,
			' ngmin111 125, Span 1 gives 50 + 4.17 = 54.17 per unit width.
			MomentAt111 = GemPrices(_rowIndex, 10) * Span ^ 2 / 2
			MomentAt111 = MomentAt111 + ((ngmin111 - GemPrices(_rowIndex, 10)) * Span ^ 2 / 6)
			MomentAt111 = MomentAt111 * FoundationWidth
		End If
		' This guards against division by zero when Span is 0. In DesignMode 0 the shear is
		' divided by FoundationWidth below together with the moment.
		If Span <> 0 Then
			ShearAt111 = (2 * MomentAt111) / Span
		Else
			ShearAt111 = 0
		End If
		
		If DesignMode = 0 Then MomentAt111 = MomentAt111 / FoundationWidth
		If DesignMode = 0 Then ShearAt111 = ShearAt111 / FoundationWidth
		
		fndop = 0
		fmadop = 0
		fmbdop = 0
		If f(_rowIndex, 49) = 1 And f(_rowIndex, 55) = 1 Then
			LeftEdgeLeft = Span
			StepBUpperLength = 0
			LowerEdge = 0
			
			If f(_rowIndex, 21) = 0 Then
				LeftEdgeRight = Span
			Else
				' Column 21 and half of column 19 are scaled by 1/1000 and 1/2000. LeftEdgeRight
				' is clamped so it never exceeds Span.
				If BaseWidth / 2 - f(_rowIndex, 21) / 1000 - f(_rowIndex, 19) / 2000 < Span Then
					LeftEdgeRight = BaseWidth / 2 - f(_rowIndex, 21) / 1000 - f(_rowIndex, 19) / 2000
				Else
					LeftEdgeRight = Span
				End If
			End If
			polez_ustup1()
			fndop = fndop_lr
			If DesignMode = 0 Then fndop = fndop / FoundationWidth
			If DesignMode = 0 Then fmadop = fmadop / FoundationWidth
		End If
		
		StressAt100 = GemPrices(_rowIndex, 10)
		
		
		Dim l As Single
		l = qy
		' Cantilever under uniform load: M = q·Span²/2 and V = q·Span, with q = qh1·qy·1.15 plus
		' the menu load. Example: q 10 with Span 2 gives M 20 and V 20 per unit width.
		If DesignMode = 0 Then MomentAt1010 = Span * ((qh1 * l * 1.15) + Val(LoadMenuItem.Text)) * Span / 2 + fmadop
		If DesignMode = 1 Then MomentAt1010 = FoundationWidth * Span * ((qh1 * l * 1.15) + Val(LoadMenuItem.Text)) * Span / 2 + fmadop
		If DesignMode = 0 Then ShearAt1010 = Span * ((qh1 * l * 1.15) + Val(LoadMenuItem.Text)) + fndop
		If DesignMode = 1 Then ShearAt1010 = FoundationWidth * Span * ((qh1 * l * 1.15) + Val(LoadMenuItem.Text)) + fndop
		' The menu depth is divided by 1000, taken as millimetres, and subtracted from TotalDepth.
		_effectiveDepth = TotalDepth - Val(DepthMenuItem.Text) / 1000
		
		If DesignMode = 1 Then
			If DesignSubMode = 1 Then EffectiveHeight = FoundationWidth
			' OffsetB1Inner is the smaller of OffsetB1 and the room left from the width's half to
			' the column-20/22 face.
			If FoundationWidth / 2 - f(_rowIndex, 20) / 2000 - System.Math.Abs(f(_rowIndex, 22)) / 1000 < OffsetB1 Then
				OffsetB1Inner = FoundationWidth / 2 - f(_rowIndex, 20) / 2000 - System.Math.Abs(f(_rowIndex, 22)) / 1000
			Else
				OffsetB1Inner = OffsetB1
			End If
			' Height-weighted average of the layer widths. Example: width 2, both offsets 0.5, h1
			' = h2 = 0.3 gives (0.6 + 0.3)/0.6 = 1.5.
			If DesignSubMode = 2 Then EffectiveHeight = FoundationWidth * (FoundationWidth * _layerHeight1 + (FoundationWidth - OffsetB1 - OffsetB1Inner) * _layerHeight2) / (FoundationWidth * (_layerHeight1 + _layerHeight2))
			
			If DesignSubMode = 3 And FoundationWidth / 2 - f(_rowIndex, 20) / 2000 - System.Math.Abs(f(_rowIndex, 22)) / 1000 - OffsetB1Inner < OffsetB2 Then
				OffsetB2Inner = FoundationWidth / 2 - f(_rowIndex, 20) / 2000 - System.Math.Abs(f(_rowIndex, 22)) / 1000 - OffsetB1Inner
			Else
				If DesignSubMode = 3 Then OffsetB2Inner = OffsetB2
			End If
			If DesignSubMode = 3 Then EffectiveHeight = FoundationWidth * (FoundationWidth * _layerHeight1 + (FoundationWidth - OffsetB1 - OffsetB1Inner) * _layerHeight2 + (FoundationWidth - OffsetB1 - OffsetB1Inner - OffsetB2 - OffsetB2Inner) * _layerHeight3) / (FoundationWidth * (_layerHeight1 + _layerHeight2 + _layerHeight3))
		End If

		If DesignMode = 1 Then
			' Am = Moment/(f·h0²·b), matching the formula printed by otch2 and otch3. b is the
			' width of the compressed section for the current submode. Moment is read here, not
			' MomentAt1010.
			If DesignSubMode = 1 Then AreaOfSteel = Moment / f(_rowIndex, 130) / _effectiveDepth / _effectiveDepth / FoundationWidth
			If DesignSubMode = 2 Then AreaOfSteel = Moment / f(_rowIndex, 130) / _effectiveDepth / _effectiveDepth / (FoundationWidth - OffsetB1 - OffsetB1Inner)
			If DesignSubMode = 3 Then AreaOfSteel = Moment / f(_rowIndex, 130) / _effectiveDepth / _effectiveDepth / (FoundationWidth - OffsetB1 - OffsetB1Inner - OffsetB2 - OffsetB2Inner)
			' Er = 0.8/(1 + Rs/Es/0.0035), with the menu text parsed by Val. If the ratio came to
			' 1, Er would be 0.4 and Ar would be 0.4·(1 − 0.2) = 0.32. The seys6 factors compound
			' if more than one is checked.
			ReductionFactor = 0.8 / (1 + Val(IeuMenuItem.Text) / 2038735.9 / 0.0035)
			If f(_rowIndex, 35) = 1 And Not seys6(6).Checked Then
				If seys6(7).Checked Then ReductionFactor = ReductionFactor * 0.85
				If seys6(8).Checked Then ReductionFactor = ReductionFactor * 0.7
				If seys6(9).Checked Then ReductionFactor = ReductionFactor * 0.5
			End If
			ReinforcementRatio = ReductionFactor * (1 - 0.5 * ReductionFactor)
			
			If DesignSubMode = 1 Then ReinforcementArea = FoundationWidth
			If DesignSubMode = 2 Then ReinforcementArea = FoundationWidth - OffsetB1 - OffsetB1Inner
			If DesignSubMode = 3 Then ReinforcementArea = FoundationWidth - OffsetB1 - OffsetB1Inner - OffsetB2 - OffsetB2Inner
		End If
		
		
		' Keeps this submode's moment and width in separate fields so that each layer's result
		' remains after later submodes run.
		If DesignSubMode = 1 Then MeterLoad1 = Moment
		If DesignSubMode = 2 Then MeterLoad2 = Moment : ReinforcementArea2 = ReinforcementArea
		If DesignSubMode = 3 Then MeterLoad3 = Moment : ReinforcementArea1 = ReinforcementArea
		

		_momentAtSectionA = 0
		_shearAtSectionA = 0
		' Span formulas M = pL²/8 and V = pL/2, with column 76 in millimetres. Example: 2000 mm
		' and p 10 give M 5 and V 10. Otherwise both stay 0.
		If f(_rowIndex, 75) = 1 Or f(_rowIndex, 75) = 3 Then
			If DesignMode = 0 Then _momentAtSectionA = GemPrices(_rowIndex, 1) * ((f(_rowIndex, 76) / 1000) ^ 2) / 8
			If DesignMode = 1 Then _momentAtSectionA = FoundationWidth * GemPrices(_rowIndex, 5) * ((f(_rowIndex, 76) / 1000) ^ 2) / 8
		End If
		
		If f(_rowIndex, 75) = 1 Or f(_rowIndex, 75) = 3 Then
			If DesignMode = 0 Then _shearAtSectionA = GemPrices(_rowIndex, 1) * (f(_rowIndex, 76) / 1000) / 2
			If DesignMode = 1 Then _shearAtSectionA = FoundationWidth * GemPrices(_rowIndex, 5) * (f(_rowIndex, 76) / 1000) / 2
		End If

		BuildSectionReports()
		
		If DesignSubMode = 1 Then MeterLoadVs1 = _momentAtSectionA
		If DesignSubMode = 2 Then MeterLoadVs2 = _momentAtSectionA
		If DesignSubMode = 3 Then MeterLoadVs3 = _momentAtSectionA
		
	End Sub

	''' <summary>
	''' Appends the width used for Am, labelled by submode, in metres. This happens only when report
	''' text is active and MenuItem09 is checked.
	''' </summary>
	Private Sub otch5()
		
		If DesignMode = 1 And iris = 4 Then
			If DesignSubMode = 1 And MenuItem09.Checked Then
				_reportText = _reportText & scon3 & Format(ReinforcementArea, "0.000") & "м" & vbCrLf
			End If
			If DesignSubMode = 2 And MenuItem09.Checked Then
				_reportText = _reportText & scon4 & Format(ReinforcementArea, "0.000") & "м" & vbCrLf
			End If
			If DesignSubMode = 3 And MenuItem09.Checked Then
				_reportText = _reportText & scon5 & Format(ReinforcementArea, "0.000") & "м" & vbCrLf
			End If
		End If
		
	End Sub
	Private Sub otch6()
		' LinePen stays dashed with width 1 after this method, so later drawing with it inherits
		' the style.
		LinePen.Width = 1
		
		LinePen.DashStyle = Drawing2D.DashStyle.Dash
		
		If iris < 4 Then
			DrawPanel.ForeColor = Color.Lime
		Else
			DrawPanel.ForeColor = Color.Black
		End If
		LinePen.Color = DrawPanel.ForeColor
		
		' And binds tighter than Or. A line shows for a positive offset while iris < 4, or for any
		' nonzero offset while iris selects that group (11, 12 or 13).
		If _rebarOffset11 > 0 And iris < 4 Or Math.Abs(_rebarOffset11) > 0 And iris = 11 Then
			' The baseline sits 625 twips above the panel bottom, and dmas scales metres to
			' pixels. Subtracting a height moves the point upward.
			Graff.DrawLine(LinePen, ((FoundationWidth - f(_rowIndex, 20) / 1000) / 2 - Math.Abs(f(_rowIndex, 22)) / 1000) * dmas, DrawPanel.ClientRectangle.Height - CSng(VB6.TwipsToPixelsY(625)) - (_layerHeight1 + _layerHeight2 + _layerHeight3) * dmas, Math.Abs(_rebarOffset11) * dmas, DrawPanel.ClientRectangle.Height - CSng(VB6.TwipsToPixelsY(625)))
		End If
		
		If _rebarOffset1 > 0 And iris < 4 Or Math.Abs(_rebarOffset1) > 0 And iris = 11 Then
			Graff.DrawLine(LinePen, ((FoundationWidth + f(_rowIndex, 20) / 1000) / 2 - Math.Abs(f(_rowIndex, 22)) / 1000) * dmas, DrawPanel.ClientRectangle.Height - CSng(VB6.TwipsToPixelsY(625)) - (_layerHeight1 + _layerHeight2 + _layerHeight3) * dmas, (FoundationWidth - Math.Abs(_rebarOffset1)) * dmas, DrawPanel.ClientRectangle.Height - CSng(VB6.TwipsToPixelsY(625)))
		End If
		
		If _rebarOffset12 > 0 And iris < 4 Or Math.Abs(_rebarOffset12) > 0 And iris = 12 Then
			' Rises at 45° from the offset point to the top of layer 1. Example: offset 0.2, h1
			' 0.3 and dmas 100 go from x 20 to x 50 and climb 30 px.
			Graff.DrawLine(LinePen, Math.Abs(_rebarOffset12) * dmas, DrawPanel.ClientRectangle.Height - CSng(VB6.TwipsToPixelsY(625)), (Math.Abs(_rebarOffset12) + _layerHeight1) * dmas, DrawPanel.ClientRectangle.Height - CSng(VB6.TwipsToPixelsY(625)) - (_layerHeight1) * dmas)
		End If
		
		If _rebarOffset2 > 0 And iris < 4 Or Math.Abs(_rebarOffset2) > 0 And iris = 12 Then
			Graff.DrawLine(LinePen, (FoundationWidth - Math.Abs(_rebarOffset2)) * dmas, DrawPanel.ClientRectangle.Height - CSng(VB6.TwipsToPixelsY(625)), (FoundationWidth - Math.Abs(_rebarOffset2) - _layerHeight1) * dmas, DrawPanel.ClientRectangle.Height - CSng(VB6.TwipsToPixelsY(625)) - (_layerHeight1) * dmas)
		End If
		
		If _rebarOffset13 > 0 And iris < 4 Or Math.Abs(_rebarOffset13) > 0 And iris = 13 Then
			' Same 45° line, continued to the top of layers 1 and 2.
			Graff.DrawLine(LinePen, Math.Abs(_rebarOffset13) * dmas, DrawPanel.ClientRectangle.Height - CSng(VB6.TwipsToPixelsY(625)), (Math.Abs(_rebarOffset13) + _layerHeight1 + _layerHeight2) * dmas, DrawPanel.ClientRectangle.Height - CSng(VB6.TwipsToPixelsY(625)) - (_layerHeight1 + _layerHeight2) * dmas)
		End If
		
		If _rebarOffset3 > 0 And iris < 4 Or Math.Abs(_rebarOffset3) > 0 And iris = 13 Then
			Graff.DrawLine(LinePen, (FoundationWidth - Math.Abs(_rebarOffset3)) * dmas, DrawPanel.ClientRectangle.Height - CSng(VB6.TwipsToPixelsY(625)), (FoundationWidth - Math.Abs(_rebarOffset3) - _layerHeight1 - _layerHeight2) * dmas, DrawPanel.ClientRectangle.Height - CSng(VB6.TwipsToPixelsY(625)) - (_layerHeight1 + _layerHeight2) * dmas)
		End If
		
	End Sub
End Class
