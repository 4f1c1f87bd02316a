' Draws a pedestal outline for one row of the table f, rescales forces and moments for that row's
' layout mode, reads loads from the kolpod.MS3 grid, appends report lines, clips step offsets and
' copies section text across rows that share a name. Column 75 of f holds the mode, 0 to 3, for
' the row in PedestalIndex or SavedRow, and it steers the drawing, rasclad_a, rasclad_b,
' rasclad_a1 and pech1 alike. The tabog routines fill Moment, _shearQ, _verticalForce,
' _verticalForceDn and _stiffnessVn. The rasclad routines rescale those same fields in place, and
' pech1 writes them into _reportText.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region 
	''' <summary>
	''' Draws one rectangle for modes 0 and 1, or two rectangles for modes 2 and 3. Each rectangle's
	''' top sits at height f(row,3), and its bottom is raised by the three layer heights. Y is
	''' measured up from the panel bottom, less a fixed 625-twip margin, and dmas scales metres to
	''' pixels. Other mode values draw nothing and leave _centerX and _centerY unchanged.
	''' </summary>
	Private Sub DrawPileOutline()

		PedestalIndex = SavedRow

		Call podpod1()

		If f(SavedRow, 75) = 0 Or f(SavedRow, 75) = 1 Then
			' The fill is skipped when iris is 4 or more, but the outline is always drawn. Example
			' with FoundationWidth=2.4, f20=600, f22=100 and dmas=100: left =
			' ((2.4-0.6)/2-0.1)*100 = 80 and width = 60. The height goes negative if f(row,3) is
			' below the summed layer heights.
			If iris < 4 Then Graff.FillRectangle(_fillBrush, ((FoundationWidth - f(SavedRow, 20) / 1000) / 2 - System.Math.Abs(f(SavedRow, 22)) / 1000) * dmas, DrawPanel.ClientRectangle.Height - f(SavedRow, 3) * dmas - CSng(VB6.TwipsToPixelsY(625)), f(SavedRow, 20) / 1000 * dmas, (f(SavedRow, 3) - (_layerHeight1 + _layerHeight2 + _layerHeight3)) * dmas)
			Graff.DrawRectangle(LinePen, ((FoundationWidth - f(SavedRow, 20) / 1000) / 2 - System.Math.Abs(f(SavedRow, 22)) / 1000) * dmas, DrawPanel.ClientRectangle.Height - f(SavedRow, 3) * dmas - CSng(VB6.TwipsToPixelsY(625)), f(SavedRow, 20) / 1000 * dmas, (f(SavedRow, 3) - (_layerHeight1 + _layerHeight2 + _layerHeight3)) * dmas)

			' _centerX is the right edge of the rectangle, not its middle: (1.2+0.3-0.1)*100 =
			' 140, which is the left edge 80 plus the width 60. _centerY is the top edge.
			_centerX = (FoundationWidth / 2 + f(SavedRow, 20) / 1000 / 2 - System.Math.Abs(f(SavedRow, 22)) / 1000) * dmas : _centerY = DrawPanel.ClientRectangle.Height - VB6.TwipsToPixelsY(625) - f(SavedRow, 3) * dmas

		End If

		' Both rectangles are shifted from the single-rectangle position by half of f(row,77), one
		' to the right and one to the left. Their centres are therefore f(row,77)/1000 apart.
		If f(SavedRow, 75) = 2 Or f(SavedRow, 75) = 3 Then
			If iris < 4 Then Graff.FillRectangle(_fillBrush, ((FoundationWidth - f(SavedRow, 20) / 1000) / 2 + f(SavedRow, 77) / 2000 - System.Math.Abs(f(SavedRow, 22)) / 1000) * dmas, DrawPanel.ClientRectangle.Height - f(SavedRow, 3) * dmas - CSng(VB6.TwipsToPixelsY(625)), f(SavedRow, 20) / 1000 * dmas, (f(SavedRow, 3) - (_layerHeight1 + _layerHeight2 + _layerHeight3)) * dmas)
			Graff.DrawRectangle(LinePen, ((FoundationWidth - f(SavedRow, 20) / 1000) / 2 + f(SavedRow, 77) / 2000 - System.Math.Abs(f(SavedRow, 22)) / 1000) * dmas, DrawPanel.ClientRectangle.Height - f(SavedRow, 3) * dmas - CSng(VB6.TwipsToPixelsY(625)), f(SavedRow, 20) / 1000 * dmas, (f(SavedRow, 3) - (_layerHeight1 + _layerHeight2 + _layerHeight3)) * dmas)
			If iris < 4 Then Graff.FillRectangle(_fillBrush, ((FoundationWidth - f(SavedRow, 20) / 1000) / 2 - f(SavedRow, 77) / 2000 - System.Math.Abs(f(SavedRow, 22)) / 1000) * dmas, DrawPanel.ClientRectangle.Height - f(SavedRow, 3) * dmas - CSng(VB6.TwipsToPixelsY(625)), f(SavedRow, 20) / 1000 * dmas, (f(SavedRow, 3) - (_layerHeight1 + _layerHeight2 + _layerHeight3)) * dmas)
			Graff.DrawRectangle(LinePen, ((FoundationWidth - f(SavedRow, 20) / 1000) / 2 - f(SavedRow, 77) / 2000 - System.Math.Abs(f(SavedRow, 22)) / 1000) * dmas, DrawPanel.ClientRectangle.Height - f(SavedRow, 3) * dmas - CSng(VB6.TwipsToPixelsY(625)), f(SavedRow, 20) / 1000 * dmas, (f(SavedRow, 3) - (_layerHeight1 + _layerHeight2 + _layerHeight3)) * dmas)

			' Takes the right edge and top of the left-hand rectangle of the pair.
			_centerX = (FoundationWidth / 2 + f(SavedRow, 20) / 1000 / 2 - f(SavedRow, 77) / 2000 - System.Math.Abs(f(SavedRow, 22)) / 1000) * dmas : _centerY = DrawPanel.ClientRectangle.Height - VB6.TwipsToPixelsY(625) - f(SavedRow, 3) * dmas

		End If

		' Resets PedestalIndex to SavedRow before podpod, so anything podpod1 left in that shared
		' field does not carry over.
		PedestalIndex = SavedRow

		Call podpod()


	End Sub
	''' <summary>
	''' Mode 1 halves the shear and drops the moment, mode 2 halves both, and mode 3 quarters the
	''' shear and drops the moment. Mode 0 leaves them unchanged. rasclad_b does the same with modes
	''' 1 and 2 swapped.
	''' </summary>
	Private Sub rasclad_a()

		If f(PedestalIndex, 75) = 1 Then _shearQ = _shearQ / 2 : Moment = 0
		If f(PedestalIndex, 75) = 2 Then _shearQ = _shearQ / 2 : Moment = Moment / 2
		If f(PedestalIndex, 75) = 3 Then _shearQ = _shearQ / 4 : Moment = 0

	End Sub
	Private Sub rasclad_b()

		If f(PedestalIndex, 75) = 1 Then _shearQ = _shearQ / 2 : Moment = Moment / 2
		If f(PedestalIndex, 75) = 2 Then _shearQ = _shearQ / 2 : Moment = 0
		If f(PedestalIndex, 75) = 3 Then _shearQ = _shearQ / 4 : Moment = 0

	End Sub
	''' <summary>
	''' For modes 1 to 3, turns a moment into a force couple over the lever arm f(76) or f(77),
	''' times 1000. It computes the reduced force _verticalForceDn and the increased force nmax_r.
	''' It also sets _stiffnessVn to a force-weighted average of f(29) with f(26) for the A moment
	''' and f(25) for the B moment. The averaging runs twice, and the second pass builds on the
	''' result of the first.
	''' </summary>
	Private Sub rasclad_a1()

		' This overwrites any _stiffnessVn that tabog3 read from the grid.
		_stiffnessVn = f(PedestalIndex, 29)
		If f(PedestalIndex, 75) = 1 Then
			' The loadTable branch starts from the current _verticalForceDn and the other branch
			' starts from _verticalForce. When tabog3 has just run, the two are equal. nmax_r
			' always starts from _verticalForce.
			If _loadTable(PedestalIndex, 5) > 0 Or _loadTable(PedestalIndex, 3) > 0 Then
				_verticalForceDn = _verticalForceDn / 2 - System.Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000)
				' Example with N=100, Ra=10, f76=500, f29=1.0 and f26=1.2: the couple is 20 and
				' Dn=30, so the weighted value is (1.0*30+1.2*20)/50 = 1.08.
				_stiffnessVn = (_stiffnessVn * Math.Abs(_verticalForceDn) + f(PedestalIndex, 26) * Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000)) / (Math.Abs(_verticalForceDn) + Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000))
			Else
				_verticalForceDn = _verticalForce / 2 - System.Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000)
				_stiffnessVn = (_stiffnessVn * Math.Abs(_verticalForceDn) + f(PedestalIndex, 26) * Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000)) / (Math.Abs(_verticalForceDn) + Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000))
			End If
			nmax_r = _verticalForce / 2 + System.Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000)
			' Continuing the example, nmax_r=70, and (1.08*70+1.2*20)/90 gives about 1.107.
			_stiffnessVn = (_stiffnessVn * Math.Abs(nmax_r) + f(PedestalIndex, 26) * Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000)) / (Math.Abs(nmax_r) + Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000))
			' A zero reduced force under a nonzero moment becomes -0.001. pech1 then reports it as
			' an uplift force instead of printing the single-force line.
			If _verticalForceDn = 0 And _momentRa <> 0 Then _verticalForceDn = -0.001
		End If

		If f(PedestalIndex, 75) = 2 Then
			If _loadTable(PedestalIndex, 5) > 0 Or _loadTable(PedestalIndex, 3) > 0 Then
				_verticalForceDn = _verticalForceDn / 2 - System.Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000)
				_stiffnessVn = (_stiffnessVn * Math.Abs(_verticalForceDn) + f(PedestalIndex, 25) * Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000)) / (Math.Abs(_verticalForceDn) + Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000))
			Else
				_verticalForceDn = _verticalForce / 2 - System.Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000)
				_stiffnessVn = (_stiffnessVn * Math.Abs(_verticalForceDn) + f(PedestalIndex, 25) * Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000)) / (Math.Abs(_verticalForceDn) + Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000))
			End If
			nmax_r = _verticalForce / 2 + System.Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000)
			_stiffnessVn = (_stiffnessVn * Math.Abs(nmax_r) + f(PedestalIndex, 25) * Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000)) / (Math.Abs(nmax_r) + Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000))
			If _verticalForceDn = 0 And _momentRb <> 0 Then _verticalForceDn = -0.001
		End If

		' In mode 3 the base force is shared by four, and half of each couple is subtracted. The
		' weighting, however, uses the full couples.
		If f(PedestalIndex, 75) = 3 Then
			If _loadTable(PedestalIndex, 5) > 0 Or _loadTable(PedestalIndex, 3) > 0 Then
				_verticalForceDn = _verticalForceDn / 4 - System.Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000 / 2)
				_verticalForceDn = _verticalForceDn - System.Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000 / 2)
				_stiffnessVn = (_stiffnessVn * Math.Abs(_verticalForceDn) + f(PedestalIndex, 26) * Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000) + f(PedestalIndex, 25) * Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000)) / (Math.Abs(_verticalForceDn) + Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000) + Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000))
			Else
				_verticalForceDn = _verticalForce / 4 - System.Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000 / 2)
				_verticalForceDn = _verticalForceDn - System.Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000 / 2)
				_stiffnessVn = (_stiffnessVn * Math.Abs(_verticalForceDn) + f(PedestalIndex, 26) * Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000) + f(PedestalIndex, 25) * Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000)) / (Math.Abs(_verticalForceDn) + Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000) + Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000))
			End If
			nmax_r = _verticalForce / 4 + System.Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000 / 2)
			nmax_r = nmax_r + System.Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000 / 2)
			_stiffnessVn = (_stiffnessVn * Math.Abs(nmax_r) + f(PedestalIndex, 26) * Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000) + f(PedestalIndex, 25) * Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000)) / (Math.Abs(nmax_r) + Math.Abs(_momentRa / f(PedestalIndex, 76) * 1000) + Math.Abs(_momentRb / f(PedestalIndex, 77) * 1000))
			If _verticalForceDn = 0 And (_momentRa <> 0 Or _momentRb <> 0) Then _verticalForceDn = -0.001
		End If

	End Sub
	Private Sub plita_p()
		Dim ua, ub, uc As Single

		Dim ud, ue, uf, ug, uh, ui, uj, uk, ul, um, un, uo, up, uq, ur, us, ut, uu, uv, uw, ux, uy, uz, uaa, uab, uac, uad, uae, uaf, uag, uah, uai, uaj, uak, ual, uam, uan, uao As Boolean


	End Sub
	''' <summary>
	''' Reads row i_start of kolpod.MS3, with the moment in column 1 and the shear in column 3. Val
	''' stops at "/", so the cell "12.5/0.8" gives 12.5 and a factor of 0.8. With no slash, or a
	''' slash as the first character, the factor is 1. tabog2 does the same with columns 2 and 4.
	''' </summary>
	Private Sub tabog1()

		kolpod.MS3.Row = i_start : kolpod.MS3.Col = 1 : Moment = Val(kolpod.MS3.Text)
		If InStr(1, kolpod.MS3.Text, "/") > 1 Then MomentLongTermFactor = Val(Microsoft.VisualBasic.Right(kolpod.MS3.Text, Len(kolpod.MS3.Text) - InStr(1, kolpod.MS3.Text, "/"))) Else MomentLongTermFactor = 1
		kolpod.MS3.Col = 3 : _shearQ = Val(kolpod.MS3.Text)
		If InStr(1, kolpod.MS3.Text, "/") > 1 Then ShearLongTermFactor = Val(Microsoft.VisualBasic.Right(kolpod.MS3.Text, Len(kolpod.MS3.Text) - InStr(1, kolpod.MS3.Text, "/"))) Else ShearLongTermFactor = 1


	End Sub
	Private Sub tabog2()

		kolpod.MS3.Row = i_start : kolpod.MS3.Col = 2 : Moment = Val(kolpod.MS3.Text)
		If InStr(1, kolpod.MS3.Text, "/") > 1 Then MomentLongTermFactor = Val(Microsoft.VisualBasic.Right(kolpod.MS3.Text, Len(kolpod.MS3.Text) - InStr(1, kolpod.MS3.Text, "/"))) Else MomentLongTermFactor = 1
		kolpod.MS3.Col = 4 : _shearQ = Val(kolpod.MS3.Text)
		If InStr(1, kolpod.MS3.Text, "/") > 1 Then ShearLongTermFactor = Val(Microsoft.VisualBasic.Right(kolpod.MS3.Text, Len(kolpod.MS3.Text) - InStr(1, kolpod.MS3.Text, "/"))) Else ShearLongTermFactor = 1


	End Sub
	''' <summary>
	''' Column 0 fills both the total and the reduced vertical force with the same value. A number
	''' after "/" goes into _stiffnessVn, and otherwise _stiffnessVn is 1.
	''' </summary>
	Private Sub tabog3()
		kolpod.MS3.Row = i_start : kolpod.MS3.Col = 0 : _verticalForce = Val(kolpod.MS3.Text) : _verticalForceDn = Val(kolpod.MS3.Text)
		If InStr(1, kolpod.MS3.Text, "/") > 1 Then _stiffnessVn = Val(Microsoft.VisualBasic.Right(kolpod.MS3.Text, Len(kolpod.MS3.Text) - InStr(1, kolpod.MS3.Text, "/"))) Else _stiffnessVn = 1


	End Sub
	''' <summary>
	''' Appends the pedestal section data to _reportText in Russian: height, shear, moment, vertical
	''' forces, effective depth, width and section height. Every value is formatted with three
	''' decimals.
	''' </summary>
	Private Sub pech1()
		Dim b, c, i_ As String
		Dim elm As Short
		elm = PedestalIndex
		_reportText = _reportText & "Высота подколонника hoг = H-h1-h2-h3 = " & Format(_capHeight, "0.000") & "м" & vbCrLf
		' Mode 0 shows the formula text for shear and moment, while split modes print only the
		' values, which are already rescaled.
		If f(elm, 75) = 0 Then
			_reportText = _reportText & "Расчетная поперечная сила Qр = Ta" & i_ & " = " & Format(_shearQ, "0.000") & "т" & vbCrLf
			_reportText = _reportText & "Расчетный момент Мр = Ma" & c & "+Ta*hoг = " & Format(Moment, "0.000") & "тм" & vbCrLf
		Else
			_reportText = _reportText & "Расчетная поперечная сила Qр = " & Format(_shearQ, "0.000") & "т" & vbCrLf
			_reportText = _reportText & "Расчетный момент Мр = " & Format(Moment, "0.000") & "тм" & vbCrLf
		End If
		' A reduced force of zero or equal to the total prints one line. A negative one prints the
		' total plus an uplift line. A positive one prints a maximum line and a reduced line.
		If _verticalForceDn = 0 Or _verticalForceDn = _verticalForce Then
			_reportText = _reportText & "Расчетная вертикальная сила N" & b & " = " & Format(_verticalForce, "0.000") & "т" & vbCrLf
		Else
			If _verticalForceDn < 0 Then
				_reportText = _reportText & "Расчетная вертикальная сила N" & b & " = " & Format(_verticalForce, "0.000") & "т" & vbCrLf
				_reportText = _reportText & "Расчетная вертикальная сила N(-)(отрыв)" & b & " = " & Format(_verticalForceDn, "0.000") & "т" & vbCrLf
			End If
			If _verticalForceDn >= 0 Then
				_reportText = _reportText & "Расчетная вертикальная сила Nmax" & b & " = " & Format(_verticalForce, "0.000") & "т" & vbCrLf
				_reportText = _reportText & "Расчетная вертикальная сила N" & b & " = " & Format(_verticalForceDn, "0.000") & "т" & vbCrLf
			End If
		End If
		_reportText = _reportText & "Рабочая высота сечения h0 = " & Format(_effectiveDepth, "0.000") & "м" & vbCrLf
		_reportText = _reportText & "Ширина сечения Bог = " & Format(f(elm, 20) / 1000, "0.000") & "м" & vbCrLf
		' _sectionHeight is divided by 100 here, whereas the width from f(elm,20) is divided by
		' 1000. Both are shown in metres.
		_reportText = _reportText & "Высота сечения h = " & Format(_sectionHeight / 100, "0.000") & "м" & vbCrLf

	End Sub
	''' <summary>
	''' Clips three step offsets on each side to the gap between the base edge and the pedestal,
	''' leaving whatever remains to the third step. The B-side gap FoundationWidth/2 - f20/2000 -
	''' |f22|/1000 equals the left edge x of the rectangle that DrawPileOutline draws.
	''' </summary>
	Private Sub ComputeBarSpacing()

		' Example with BaseWidth=3.0, f19=600 and f21=200: the gap is 1.5-0.3-0.2 = 1.0.
		' OffsetA1=0.4 is kept, and OffsetA2=0.35 fits in the remaining 0.6. OffsetA3Inner then
		' becomes 1.0-0.4-0.35 = 0.25.
		If BaseWidth / 2 - f(_rowIndex, 19) / 2000 - f(_rowIndex, 21) / 1000 < OffsetA1 Then OffsetA1Inner = BaseWidth / 2 - f(_rowIndex, 19) / 2000 - f(_rowIndex, 21) / 1000 Else OffsetA1Inner = OffsetA1
		If _layerHeight2 > 0 Then
			If BaseWidth / 2 - f(_rowIndex, 19) / 2000 - f(_rowIndex, 21) / 1000 - OffsetA1Inner < OffsetA2 Then OffsetA2Inner = BaseWidth / 2 - f(_rowIndex, 19) / 2000 - f(_rowIndex, 21) / 1000 - OffsetA1Inner Else OffsetA2Inner = OffsetA2
		End If
		If _layerHeight3 <> 0 Then OffsetA3Inner = BaseWidth / 2 - OffsetA1Inner - OffsetA2Inner - f(_rowIndex, 19) / 2000 - f(_rowIndex, 21) / 1000
		' When the first two offsets already exceed the gap, the remainder would be negative, so
		' it is clamped to 0.
		If OffsetA3Inner < 0 Then OffsetA3Inner = 0

		' Column 22 enters as an absolute value here, while column 21 on the A side is used with
		' its sign.
		If FoundationWidth / 2 - f(_rowIndex, 20) / 2000 - Math.Abs(f(_rowIndex, 22)) / 1000 < OffsetB1 Then OffsetB1Inner = FoundationWidth / 2 - f(_rowIndex, 20) / 2000 - Math.Abs(f(_rowIndex, 22)) / 1000 Else OffsetB1Inner = OffsetB1
		If _layerHeight2 <> 0 Then
			If FoundationWidth / 2 - f(_rowIndex, 20) / 2000 - Math.Abs(f(_rowIndex, 22)) / 1000 - OffsetB1Inner < OffsetB2 Then OffsetB2Inner = FoundationWidth / 2 - f(_rowIndex, 20) / 2000 - Math.Abs(f(_rowIndex, 22)) / 1000 - OffsetB1Inner Else OffsetB2Inner = OffsetB2
		End If
		If _layerHeight3 <> 0 Then OffsetB3Inner = FoundationWidth / 2 - OffsetB1Inner - OffsetB2Inner - f(_rowIndex, 20) / 2000 - Math.Abs(f(_rowIndex, 22)) / 1000
		If OffsetB3Inner < 0 Then OffsetB3Inner = 0


	End Sub
	''' <summary>
	''' Format "0.0##" keeps at least one decimal and rounds to three: 2.5 shows as "2.5" and
	''' 1.23456 as "1.235". The pairs are joined as "value/value".
	''' </summary>
	Private Sub texxx()

		Teis(1).Text = Format(f(_selectedIndex, 5), "0.0##")
		Teis(2).Text = Format(f(_selectedIndex, 8), "0.0##") & "/" & Format(f(_selectedIndex, 9), "0.0##")
		Teis(3).Text = Format(f(_selectedIndex, 6), "0.0##") & "/" & Format(f(_selectedIndex, 7), "0.0##")

	End Sub
	''' <summary>
	''' Lowers by 2 one of the two numbers inside the parentheses of Text3(9). It then copies the
	''' texts and the s_sv_res values into sfm for row i_kr and for each neighbouring row with the
	''' same sname.
	''' </summary>
	Private Sub PropagateSectionData()
		Dim i As Short
		Dim b As String
		Dim kod1, kod2 As Short

		b = Text3(9).Text
		' The text is cut at its first "/". A "/" must come before "(" so that the next slash
		' separates the two numbers. Example: "A/B(10/12)x" leaves "B(10/12)x", so idbk=10 and
		' idak=12.
		b = Microsoft.VisualBasic.Right(b, Len(b) - InStr(1, b, "/"))
		idbk = Val(Mid(b, InStr(1, b, "(") + 1))
		idak = Val(Mid(b, InStr(1, b, "/") + 1))
		b = Text3(13).Text
		ida = Val(Mid(b, InStr(1, b, "/") + 1))
		idb = Val(b)
		' With Text3(13)="8/6", ida=6 is less than idb=8, so idak drops from 12 to 10.
		If ida >= idb Then idbk = idbk - 2 Else idak = idak - 2

		b = Text3(9).Text
		kod2 = InStr(1, b, "(")
		kod1 = InStr(1, b, ")")
		' The text is rebuilt up to and including "(", then the new pair is inserted, then the
		' rest is added from ")" onward. In the example this gives "A/B(10/10)x".
		Text3(9).Text = Microsoft.VisualBasic.Left(b, kod2) & Format(idbk, "0") & "/" & Format(idak, "0") & Microsoft.VisualBasic.Right(b, Len(b) - kod1 + 1)

		b = Text3(9).Text
		sfm(i_kr, 2) = Text3(8).Text
		' Column 3 of sfm is copied only when f(i_kr,122) is 0. Neighbours are tested against that
		' same row's flag.
		If f(i_kr, 122) = 0 Then
			sfm(i_kr, 3) = Text3(13).Text
		End If
		sfm(i_kr, 4) = Text3(9).Text
		sfm(i_kr, 5) = s_sv_res
		sfm(i_kr, 6) = s_sv_res_k

		' Walks backwards and stops at the first different sname or before index 0. The forward
		' walk stops at kk. Only one unbroken run of equal names is updated.
		i = 1
		Do While i_kr - i > 0
			If sname(i_kr) = sname(i_kr - i) Then
				sfm(i_kr - i, 2) = Text3(8).Text
				If f(i_kr, 122) = 0 Then

					sfm(i_kr - i, 3) = Text3(13).Text
				End If

				sfm(i_kr - i, 4) = Text3(9).Text
				sfm(i_kr - i, 5) = s_sv_res
				sfm(i_kr - i, 6) = s_sv_res_k
			Else
				Exit Do
			End If
			i = i + 1
		Loop
		i = 1
		Do While i_kr + i <= kk
			If sname(i_kr) = sname(i_kr + i) Then
				sfm(i_kr + i, 2) = Text3(8).Text
				If f(i_kr, 122) = 0 Then

					sfm(i_kr + i, 3) = Text3(13).Text
				End If

				sfm(i_kr + i, 4) = Text3(9).Text
				sfm(i_kr + i, 5) = s_sv_res
				sfm(i_kr + i, 6) = s_sv_res_k
			Else
				Exit Do
			End If
			i = i + 1
		Loop


	End Sub

End Class
