' Recomputes the loads for the entry at _selectedIndex. Shears, normal force, moments and plan
' sizes come either from the visible Text1 edit boxes or from row _selectedIndex of f, and the
' factors come either from form fields or from _loadTable. The method adds the moment from each
' axis offset, scales the values, turns moments into pressure terms, and sets the max and min
' normal values. Results stay in form fields for other code to read, and a text report is written
' only when InputTextBox3(1) is visible.
Partial Friend Class Fund
    Inherits System.Windows.Forms.Form

	Private Sub RecalculateFoundation()
		Dim eR As Single
		Dim fD As Single
		Dim dC As Single
		Dim mC As Single
		Dim mR As Single
		Dim pMb As Single
		Dim pMa As Single

		Dim Pn As Single
		Dim A As Single
		Dim b As Single
		Dim temp As String

		' Index 0 exits before the report is cleared, so earlier results stay untouched.
		If _selectedIndex = 0 Then Exit Sub
		' Clears the report so the appends below start from empty text.
		InputTextBox3(1).Text = ""

		temp = vbNewLine
		' Val returns 0 for non-numeric text, so blank edit boxes give zero loads rather than
		' errors.
		If Text1(1).Visible = True Then
			_shearTb = Val(Text1(9).Text)

			_shearTa = Val(Text1(8).Text)

			sys9 = sys8
			Pn = Val(Text1(5).Text)
			_moment1Saved = Val(Text1(6).Text)
			_moment2Saved = Val(Text1(7).Text)
			A = Val(Text1(1).Text)
			b = Val(Text1(2).Text)
		Else

			_shearTb = f(_selectedIndex, 9)

			_shearTa = f(_selectedIndex, 8)
			Pn = f(_selectedIndex, 5)
			_moment1Saved = f(_selectedIndex, 6)
			_moment2Saved = f(_selectedIndex, 7)
			If iraschet = 1 Then
				A = qatrans
				b = qbtrans
			Else
				' A negative value in column 13 falls back to the sizes in columns 1 and 2.
				If 0 > f(_selectedIndex, 13) Then
					A = f(_selectedIndex, 1)
					b = f(_selectedIndex, 2)
				Else
					A = f(_selectedIndex, 13)
					b = f(_selectedIndex, 14)
				End If
			End If
		End If

		pMa = 0
		pMb = 0


		' Form factors are used only for a name that differs from the stored one; an unchanged
		' name reuses its _loadTable row.
		If Text1(1).Visible And Text1(0).Text <> sname(_selectedIndex) Then
			eR = _scaleFactorA
			fD = _scaleFactorB
			dC = _hollowRatioA
			mC = _scaleFactorC
			mR = _hollowRatioB
			_edgeOffsetAValue = _edgeOffsetA
			_edgeOffsetBValue = _edgeOffsetB

		Else
			eR = _loadTable(_selectedIndex, 1)
			fD = _loadTable(_selectedIndex, 2)
			dC = _loadTable(_selectedIndex, 3)
			mC = _loadTable(_selectedIndex, 4)
			mR = _loadTable(_selectedIndex, 5)
			_edgeOffsetAValue = _loadTable(_selectedIndex, 6)
			_edgeOffsetBValue = _loadTable(_selectedIndex, 7)
		End If

		' Dividing only when eR > 1 means a value of 0 or 1 leaves the loads unscaled.
		If eR > 1 Then _shearTb = _shearTb / eR
		If eR > 1 Then _shearTa = _shearTa / eR
		' Unchecked uses |Pn|, so the added moment's sign follows the offset only. For a negative
		' offset, A=2 and offset=-0.6 give eccentricity 0.7 and half width 0.3. When A <=
		' |offset|, the moment and eccentricity are left as they were.
		If CheckedMenuItem.Checked = False Then
			If _edgeOffsetAValue >= 0 Then
				_moment2Saved = _moment2Saved + Math.Abs(Pn) * _edgeOffsetAValue
				_eccentricityA = _edgeOffsetAValue
				qmas = Math.Abs(Pn) * _edgeOffsetAValue
				_halfWidthA = A / 2 - _edgeOffsetAValue
			Else
				If A > Math.Abs(_edgeOffsetAValue) Then
					_moment2Saved = _moment2Saved + Math.Abs(Pn) * Math.Abs((A + _edgeOffsetAValue) / 2)
					_eccentricityA = Math.Abs((A + _edgeOffsetAValue) / 2)
					qmas = Math.Abs(Pn) * _eccentricityA
					_halfWidthA = Math.Abs(_edgeOffsetAValue) / 2
				End If
			End If
		Else
			If _edgeOffsetAValue >= 0 Then
				_moment2Saved = _moment2Saved + (Pn) * _edgeOffsetAValue
				_eccentricityA = _edgeOffsetAValue
				qmas = Pn * _edgeOffsetAValue
				_halfWidthA = A / 2 - _edgeOffsetAValue
			Else
				If A > Math.Abs(_edgeOffsetAValue) Then
					_moment2Saved = _moment2Saved + (Pn) * Math.Abs((A + _edgeOffsetAValue) / 2)
					_eccentricityA = Math.Abs((A + _edgeOffsetAValue) / 2)
					qmas = Pn * _eccentricityA
					_halfWidthA = Math.Abs(_edgeOffsetAValue) / 2
				End If
			End If
		End If
		' Keeps the moment with the offset term added, before fD scaling.
		_momentAInitial = _moment2Saved

		If CheckedMenuItem.Checked = False Then
			If _edgeOffsetBValue >= 0 Then
				_moment1Saved = _moment1Saved + Math.Abs(Pn) * _edgeOffsetBValue
				_eccentricityB = _edgeOffsetBValue
				_sideMomentB = Math.Abs(Pn) * _edgeOffsetBValue
				_halfWidthB = b / 2 - _edgeOffsetBValue
			Else
				If b > Math.Abs(_edgeOffsetBValue) Then
					_moment1Saved = _moment1Saved + Math.Abs(Pn) * Math.Abs((b + _edgeOffsetBValue) / 2)
					_eccentricityB = Math.Abs((b + _edgeOffsetBValue) / 2)
					_sideMomentB = Math.Abs(Pn) * _eccentricityB
					_halfWidthB = Math.Abs(_edgeOffsetBValue) / 2
				End If
			End If
		Else
			If _edgeOffsetBValue >= 0 Then
				_moment1Saved = _moment1Saved + (Pn) * _edgeOffsetBValue
				_eccentricityB = _edgeOffsetBValue
				_sideMomentB = Pn * _edgeOffsetBValue
				_halfWidthB = b / 2 - _edgeOffsetBValue
			Else
				If b > Math.Abs(_edgeOffsetBValue) Then
					_moment1Saved = _moment1Saved + (Pn) * Math.Abs((b + _edgeOffsetBValue) / 2)
					_eccentricityB = Math.Abs((b + _edgeOffsetBValue) / 2)
					_sideMomentB = Pn * _eccentricityB
					_halfWidthB = Math.Abs(_edgeOffsetBValue) / 2
				End If
			End If
		End If
		_momentBInitial = _moment1Saved

		' Any nonzero eR, fD or mC overrides the offset-based half widths with plain half sizes.
		If eR <> 0 Or fD <> 0 Or mC <> 0 Then
			_halfWidthA = A / 2
			_halfWidthB = b / 2
		End If

		If eR > 1 Then Pn = Pn / eR

		_normalLoad = Pn

		If fD > 1 Then _moment2Saved = _moment2Saved / fD
		If mC > 1 Then _moment1Saved = _moment1Saved / mC
		_momentBScaled = _moment1Saved
		_momentAScaled = _moment2Saved
		' A positive divisor moves the moment into a pressure term and zeroes it. For example,
		' M=12 and dC=4 give pMa=3; with Pn=10 and pMb=2, Nmax=15 and Nmin=5.
		If dC > 0 Then
			pMa = Math.Abs(_moment2Saved) / dC
			_moment2Saved = 0

		End If

		If mR > 0 Then
			pMb = Math.Abs(_moment1Saved) / mR
			_moment1Saved = 0
		End If
		_pressureB = pMb

		_pressureA = pMa
		_maxNormal = Pn + pMa + pMb
		_minNormal = Pn - pMa - pMb
		_maxPressure = _maxNormal
		_minPressure = _minNormal

		' All fields are already set, so hiding the box only skips the report.
		If Not InputTextBox3(1).Visible Then Exit Sub
		InputTextBox3(1).Text = InputTextBox3(1).Text + "Результаты разложения : " + temp
		If Text1(1).Visible Then InputTextBox3(1).Text = InputTextBox3(1).Text + "Фундамент- " + Text1(0).Text + temp
		If Text1(1).Visible = False Then InputTextBox3(1).Text = InputTextBox3(1).Text + "Фундамент- " + sname(_selectedIndex) + temp


		InputTextBox3(1).Text = InputTextBox3(1).Text + "Nмах = " + Format(_maxNormal, "0.0##") + temp
		InputTextBox3(1).Text = InputTextBox3(1).Text + "Nмin = " + Format(_minNormal, "0.0##") + temp
		' Moments print after the zeroing, so a positive dC or mR shows 0 here.
		InputTextBox3(1).Text = InputTextBox3(1).Text + "Ma = " + Format(_moment1Saved, "0.0##") + temp
		InputTextBox3(1).Text = InputTextBox3(1).Text + "Mb = " + Format(_moment2Saved, "0.0##") + temp
		InputTextBox3(1).Text = InputTextBox3(1).Text + "Ta = " + Format(_shearTa, "0.0##") + temp
		InputTextBox3(1).Text = InputTextBox3(1).Text + "Tb = " + Format(_shearTb, "0.0##") + temp
	End Sub

End Class
