' Works out the extra forces and moments that load rows in the polez.MS3 grid put on the
' foundation steps, fills GridFour with step heights and offsets, and appends any extra pedestal
' loads to _reportText. polez_ustup1 first zeroes its shared result fields, then clips each load's
' rectangle to the sole and to each of the four step strips. It takes a lever arm for each strip
' and accumulates force times lever per side. FillLayerGrid also writes OffsetA3Inner and
' OffsetB3Inner as a side effect, so code that reads those fields sees the values from its last
' run.
Option Strict Off
Option Explicit On

Imports AxMSFlexGridLib
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form
	Private Sub polez_ustup1()
		Dim qa_3 As Single
		Dim qfaw_, qfaa_, qnfw_, qnfa_ As Single
		Dim ix, ii As Short
		Dim yfaw, yfaa, ynfa, ynfw, qb_2, qb_1, qa_2, qa_1 As Single
		Dim p, c As String
		Dim ht_4, ht_3, ht_2, ht_1 As Single
		Dim ddobfw, ddobfa, ddobrw, ddobraa, ddoblw, ddobraw, ddobla, ddobra As Integer
		Dim z As String
		Dim m, np, nk, k1 As Integer
		Dim qzfw_, qzfa_, qzla_, qzra_, qnlw_, qnrw_, qnla_, qnra_ As Single
		Dim i As Short
		Dim qz_sum, qn_sum, qfaa_sumnz, qxfw_dop, qnfw_sumnz, qxfaw_dop, qfaw_sumnz, qnfa_sumnz, qzfa_dop, qzfaa_dop, qa_ust As Single
		Dim nostand As Boolean
		If StepA = 0 Then
			qa_ust = StepB
		Else
			qa_ust = StepA
		End If
		' The result fields are zeroed on every call, so the totals reflect only the grid's
		' current rows.
		fndop = 0
		fndop_lr = 0
		fndop_ud = 0
		fmadop = 0
		fmbdop = 0
		qzfaa_dop = 0
		qzfa_dop = 0
		qnfa_sumnz = 0
		qfaw_sumnz = 0
		qxfaw_dop = 0
		qxfw_dop = 0
		qnfw_sumnz = 0
		qfaa_sumnz = 0
		DownStepM = 0
		DownStepQ = 0
		qn_sum = 0
		qz_sum = 0
		' Row 0 and the last grid row are never visited.
		For i = 1 To polez.MS3.Rows - 2
			qa_3 = 0
			qnra_ = 0
			qnla_ = 0
			qnrw_ = 0
			qnlw_ = 0
			qzra_ = 0
			qzla_ = 0
			qzfa_ = 0
			qzfw_ = 0
			polez.MS3.Row = i
			polez.MS3.Col = 4
			' Column 4 holds a row type code. Only code "0" reaches the clipping and accumulation
			' below, so rows with any other code leave every total unchanged.
			Select Case polez.MS3.Text
				Case "1"
				Case "2"
				Case "3"
				Case "4"
				Case "5"
					polez.MS3.Col = 1
					k1 = Val(polez.MS3.Text)
					polez.MS3.Col = 3
					nk = Val(polez.MS3.Text)
				Case "6"
					polez.MS3.Col = 1
					k1 = Val(polez.MS3.Text)
					polez.MS3.Col = 3
					nk = Val(polez.MS3.Text)
				Case "7"
					polez.MS3.Col = 1
					k1 = Val(polez.MS3.Text)
					polez.MS3.Col = 3
					nk = Val(polez.MS3.Text)
				Case "8"
					polez.MS3.Col = 1
					k1 = Val(polez.MS3.Text)
					polez.MS3.Col = 3
					nk = Val(polez.MS3.Text)
				Case "9"
					polez.MS3.Col = 0
					k1 = Val(polez.MS3.Text)
					polez.MS3.Col = 2
					nk = Val(polez.MS3.Text)
				Case "10"
					polez.MS3.Col = 0
					k1 = Val(polez.MS3.Text)
					polez.MS3.Col = 2
					nk = Val(polez.MS3.Text)
				Case "11"
					polez.MS3.Col = 0
					k1 = Val(polez.MS3.Text)
					polez.MS3.Col = 2
					nk = Val(polez.MS3.Text)
				Case "12"
					polez.MS3.Col = 0
					k1 = Val(polez.MS3.Text)
					polez.MS3.Col = 2
					nk = Val(polez.MS3.Text)
				' Columns 0 and 2 give the start and length along a in mm, and columns 1 and 3
				' give them along b. Val of "+", "-" or a blank cell is 0, which sets nostand and
				' suppresses the out-of-range message later.
				Case "0"
					nostand = False
					polez.MS3.Col = 0
					k1 = Val(polez.MS3.Text)
					polez.MS3.Col = 2
					nk = Val(polez.MS3.Text)
					If nk = 0 Then
						nostand = True
					End If
					' An open-ended "+" span runs from k1 to the positive sole edge. Example:
					' qa_dop = 2.4 gives a half-width of 1200; k1 = 300 gives nk = 900. With "-",
					' nk = 1500 and k1 = -1200, so the span runs from -1200 to 300.
					If polez.MS3.Text = "+" Then
						nk = qa_dop / 2! * 1000 - k1
						polez.MS3.Col = 14
					End If
					If polez.MS3.Text = "-" Then
						nk = qa_dop / 2! * 1000 + k1
						k1 = -qa_dop * 1000 / 2!
						polez.MS3.Col = 14
					End If
					If nk <= 0 Then
						nk = 0
					End If
					polez.MS3.Col = 1
					np = Val(polez.MS3.Text)
					polez.MS3.Col = 3
					m = Val(polez.MS3.Text)
					If m = 0 Then
						nostand = True
					End If
					If polez.MS3.Text = "+" Then
						m = qb_dop / 2! * 1000 - np
						polez.MS3.Col = 14
					End If
					If polez.MS3.Text = "-" Then
						m = qb_dop / 2! * 1000 + np
						np = -qb_dop * 1000 / 2!
						polez.MS3.Col = 14
					End If
					If m <= 0 Then
						m = 0
					End If
					polez.MS3.Col = 6
					z = polez.MS3.Text
					' A span wholly outside the sole gets zero length and falls through to the
					' warning. A span that overhangs one edge is trimmed to ±half-width and jumps
					' past the warning. Example: half-width 1200, k1 = -1500, nk = 500 trims to k1
					' = -1200, nk = 200.
					If (k1 + nk) <= -qa_dop / 2 * 1000 Or k1 > qa_dop / 2 * 1000 Then
						nk = 0
					ElseIf (np + m) <= -qb_dop / 2 * 1000 Or np > qb_dop / 2 * 1000 Then 
						m = 0
					Else
						If k1 < -qa_dop / 2 * 1000 And (k1 + nk) > -qa_dop / 2 * 1000 Then
							nk = nk - (Math.Abs(k1) - qa_dop / 2 * 1000)
							k1 = -qa_dop * 1000 / 2!
						End If
						If np < -qb_dop / 2 * 1000 And (np + m) > -qb_dop / 2 * 1000 Then
							m = m - (Math.Abs(np) - qb_dop / 2 * 1000)
							np = -qb_dop * 1000 / 2!
						End If
						If Math.Abs(np) <= CInt(qb_dop / 2 * 1000) And (np + m) > qb_dop / 2 * 1000 Then
							m = qb_dop / 2 * 1000 - np
						End If
						If Math.Abs(k1) <= CInt(qa_dop / 2 * 1000) And (k1 + nk) > qa_dop / 2 * 1000 Then
							nk = qa_dop / 2 * 1000 - k1
						End If
						GoTo 10
					End If
					If Not nostand Then
						MsgBox("Заданные нагрузки на уступы фундамента за пределами подошвы фундамента.", MsgBoxStyle.Exclamation, "Нагрузки на уступы")
					End If
10:
					' Each span is copied four times, once per step strip: left and right along a,
					' lower and upper along b. Each copy is then clipped on its own.
					ddobra = k1
					ddobla = nk
					ddobraw = k1
					ddoblw = nk
					ddobraa = np
					ddobrw = m
					ddobfa = np
					ddobfw = m
					' The load's start is measured from the left sole edge. If it lies at or
					' beyond LeftEdgeLeft, nothing sits on that strip. Otherwise the length is cut
					' at the strip's end. Example: start 200 mm from the edge, length 700, strip
					' 600, gives a length of 400.
					If qa_dop / 2 * 1000 + ddobra >= LeftEdgeLeft * 1000 Then
						ddobla = 0
					End If
					If ddobla > 0 Then
						If qa_dop / 2 * 1000 + ddobra + ddobla >= LeftEdgeLeft * 1000 Then
							ddobla = LeftEdgeLeft * 1000 - (qa_dop / 2 * 1000 + ddobra)
						End If
					End If
					' This measures the distance from the load's end to the right sole edge. If
					' that distance is at least LeftEdgeRight, the load misses the strip. If the
					' load starts inward of the strip, its start moves to the strip boundary and
					' its length keeps only the overlap. Example: half-width 1200, strip 500,
					' start 500, length 600 gives start 700, length 400.
					If qa_dop / 2 * 1000 - (ddobraw + ddoblw) >= LeftEdgeRight * 1000 Then
						ddoblw = 0
					End If
					If ddoblw > 0 Then
						If qa_dop / 2 * 1000 - ddobraw >= LeftEdgeRight * 1000 Then
							ddoblw = LeftEdgeRight * 1000 - (qa_dop / 2 * 1000 - (ddobraw + ddoblw))
							ddobraw = qa_dop / 2 * 1000 - LeftEdgeRight * 1000
						End If
					End If
					' Along b the lower strip is clipped the same way as the left strip.
					If qb_dop / 2 * 1000 + ddobraa >= LowerEdge * 1000 Then
						ddobrw = 0
					End If
					If ddobrw > 0 Then
						If qb_dop / 2 * 1000 + ddobraa + ddobrw >= LowerEdge * 1000 Then
							ddobrw = LowerEdge * 1000 - (qb_dop / 2 * 1000 + ddobraa)
						End If
					End If
					' Along b the upper strip is clipped the same way as the right strip.
					If qb_dop / 2 * 1000 - (ddobfa + ddobfw) >= StepBUpperLength * 1000 Then
						ddobfw = 0
					End If
					If ddobfw > 0 Then
						If qb_dop / 2 * 1000 - ddobfa >= StepBUpperLength * 1000 Then
							ddobfw = StepBUpperLength * 1000 - (qb_dop / 2 * 1000 - (ddobfa + ddobfw))
							ddobfa = qb_dop / 2 * 1000 - StepBUpperLength * 1000
						End If
					End If
					' The lever is the distance, in metres, from the loaded part's centroid to the
					' strip's inner boundary, measured past that boundary. Example: half 1.2,
					' strip 0.6, start -1.0, length 0.4 gives a centroid of -0.8 and ht_1 = 0.2.
					' It is zero if there is no strip, no load, or the centroid lies inside.
					ht_1 = (ddobra + ddobla / 2#) / 1000
					If LeftEdgeLeft > 0 And ddobla > 0 Then
						If qa_dop / 2! - LeftEdgeLeft < Math.Abs(ht_1) Then
							ht_1 = Math.Abs(ht_1) - (qa_dop / 2! - LeftEdgeLeft)
						Else
							ht_1 = 0
						End If
					Else
						ht_1 = 0
					End If
					ht_2 = (ddobraa + ddobrw / 2#) / 1000
					If LowerEdge > 0 And ddobrw > 0 Then
						If qb_dop / 2! - LowerEdge < Math.Abs(ht_2) Then
							ht_2 = Math.Abs(ht_2) - (qb_dop / 2! - LowerEdge)
						Else
							ht_2 = 0
						End If
					Else
						ht_2 = 0
					End If
					ht_3 = (ddobraw + ddoblw / 2#) / 1000
					If LeftEdgeRight > 0 And ddoblw > 0 Then
						If qa_dop / 2! - LeftEdgeRight < Math.Abs(ht_3) Then
							ht_3 = Math.Abs(ht_3) - (qa_dop / 2! - LeftEdgeRight)
						Else
							ht_3 = 0
						End If
					Else
						ht_3 = 0
					End If
					ht_4 = (ddobfa + ddobfw / 2#) / 1000
					If StepBUpperLength > 0 And ddobfw > 0 Then
						If qb_dop / 2! - StepBUpperLength < Math.Abs(ht_4) Then
							ht_4 = Math.Abs(ht_4) - (qb_dop / 2! - StepBUpperLength)
						Else
							ht_4 = 0
						End If
					Else
						ht_4 = 0
					End If
					polez.MS3.Col = 7
					c = polez.MS3.Text
					polez.MS3.Col = 8
					' p is the first character of column 8 when the category in column 7 contains
					' "qп", otherwise its fourth character.
					If InStr(1, c, "qп") > 0 Then
						p = Mid(polez.MS3.Text, 1, 1)
					Else
						p = Mid(polez.MS3.Text, 4, 1)
					End If
					polez.MS3.Col = 5
					' For "т" the column 5 value is used unchanged as a force on each strip with a
					' positive lever. Otherwise it is treated as an intensity and multiplied by
					' the loaded area in m². Example: 2 × 0.4 × 0.5 = 0.4.
					If z = "т" Then
						If ht_1 > 0 Then
							qa_1 = Val(polez.MS3.Text)
						Else
							qa_1 = 0
						End If
						If ht_3 > 0 Then
							qa_2 = Val(polez.MS3.Text)
						Else
							qa_2 = 0
						End If
						If ht_4 > 0 Then
							qb_1 = Val(polez.MS3.Text)
						Else
							qb_1 = 0
						End If
						If ht_2 > 0 Then
							qb_2 = Val(polez.MS3.Text)
						Else
							qb_2 = 0
						End If
					Else
						qa_3 = Val(polez.MS3.Text) * nk / 1000 * m / 1000
						If ht_1 > 0 Then
							qa_1 = Val(polez.MS3.Text) * ddobla / 1000 * m / 1000
						Else
							qa_1 = 0
						End If
						If ht_3 > 0 Then
							qa_2 = Val(polez.MS3.Text) * ddoblw / 1000 * m / 1000
						Else
							qa_2 = 0
						End If
						If ht_4 > 0 Then
							qb_1 = Val(polez.MS3.Text) * ddobfw / 1000 * nk / 1000
						Else
							qb_1 = 0
						End If
						If ht_2 > 0 Then
							qb_2 = Val(polez.MS3.Text) * ddobrw / 1000 * nk / 1000
						Else
							qb_2 = 0
						End If
					End If
					' The sign of the column 9 moment picks the side: negative goes to the left
					' strip as an absolute value, positive goes to the right strip. Column 10 does
					' the same for lower and upper.
					polez.MS3.Col = 9
					ynfw = 0
					ynfa = 0
					If ht_1 > 0 And Val(polez.MS3.Text) < 0 Then
						ynfw = Math.Abs(Val(polez.MS3.Text))
					End If
					If ht_3 > 0 And Val(polez.MS3.Text) > 0 Then
						ynfa = Val(polez.MS3.Text)
					End If
					polez.MS3.Col = 10
					yfaa = 0
					yfaw = 0
					If ht_2 > 0 And Val(polez.MS3.Text) < 0 Then
						yfaa = Math.Abs(Val(polez.MS3.Text))
					End If
					If ht_4 > 0 And Val(polez.MS3.Text) > 0 Then
						yfaw = Val(polez.MS3.Text)
					End If
					ii = 0
					ix = 0
					' A row is accumulated only when p = "1", when f(krgru, 34) > 0, or when the
					' category is "постоянная" or "грунт".
					If p = "1" Or f(krgru, 34) > 0 Or c = "постоянная" Or c = "грунт" Then
						' qa_3 is nonzero only for non-"т" rows, so fndop receives only area loads
						' over the whole clipped rectangle.
						fndop = fndop + qa_3
						If ht_1 > 0 And ddobla > 0 Then qzfaa_dop = qzfaa_dop + qa_1
						If ht_3 > 0 And ddoblw > 0 Then qzfa_dop = qzfa_dop + qa_2
						If ht_2 > 0 And ddobrw > 0 Then qxfw_dop = qxfw_dop + qb_2
						If ht_4 > 0 And ddobfw > 0 Then qxfaw_dop = qxfaw_dop + qb_1
						If ht_1 > 0 And qa_1 > 0 Then
							qnfa_ = qa_1 * Math.Abs(ht_1)
						Else
							qnfa_ = 0
						End If
						If ht_3 > 0 And qa_2 > 0 Then
							qnfw_ = qa_2 * ht_3
						Else
							qnfw_ = 0
						End If
						If ht_2 > 0 And qb_2 > 0 Then
							qfaa_ = qb_2 * Math.Abs(ht_2)
						Else
							qfaa_ = 0
						End If
						If ht_4 > 0 And qb_1 > 0 Then
							qfaw_ = qb_1 * ht_4
						Else
							qfaw_ = 0
						End If
						' Each side's moment sum adds the row's given moment to its force times
						' lever.
						If ht_1 > 0 Then qnfa_sumnz = qnfa_sumnz + ynfw + qnfa_
						If ht_3 > 0 Then qnfw_sumnz = qnfw_sumnz + ynfa + qnfw_
						If ht_2 > 0 Then qfaa_sumnz = qfaa_sumnz + yfaa + qfaa_
						If ht_4 > 0 Then qfaw_sumnz = qfaw_sumnz + yfaw + qfaw_
					End If
			End Select
		Next i
		If qn_sum > 0 Then
			fmadop = qn_sum
		Else
			fmadop = 0
		End If
		If qz_sum > 0 Then
			fmbdop = qz_sum
		Else
			fmbdop = 0
		End If
		' For each direction the larger of the two opposite strip forces governs, and negative
		' results are clamped to zero.
		If qzfaa_dop >= qzfa_dop Then
			fndop_lr = qzfaa_dop
		Else
			fndop_lr = qzfa_dop
		End If
		If qxfaw_dop >= qxfw_dop Then
			fndop_ud = qxfaw_dop
		Else
			fndop_ud = qxfw_dop
		End If
		If fndop_lr < 0 Then fndop_lr = 0
		If fndop_ud < 0 Then fndop_ud = 0
		' The moment results take the larger of the opposite-side sums. On a tie the right or
		' lower sum is taken, which is the same value.
		If qnfa_sumnz > qnfw_sumnz Then
			fmadop = qnfa_sumnz
		Else
			fmadop = qnfw_sumnz
		End If
		If qfaw_sumnz > qfaa_sumnz Then
			fmbdop = qfaw_sumnz
		Else
			fmbdop = qfaa_sumnz
		End If
	End Sub
	''' <summary>
	''' Rows 1 to 3 of GridFour hold the third, second and bottom steps. Each cell is cleared first,
	''' so a step with zero height (rows 1 and 2 only) is left as an empty row. Row 3 is always
	''' filled.
	''' </summary>
	Private Sub FillLayerGrid()
		Dim i As Short
		Dim g, j As Short
		g = SectionIndex
		i = 1
		Do
			j = 0
			Do
				GridFour.Row = i
				GridFour.Col = j
				GridFour.Text = ""
				If _layerHeight3 = 0 And i = 1 Then
				ElseIf _layerHeight2 = 0 And i = 2 Then 
				Else
					Select Case j
						Case 0
							If i = 1 Then GridFour.Text = "Третья"
							If i = 2 Then GridFour.Text = "Вторая"
							If i = 3 Then GridFour.Text = "Нижняя"
						Case 1
							If i = 1 Then GridFour.Text = Format(_layerHeight3 * 1000, "0")
							If i = 2 Then GridFour.Text = Format(_layerHeight2 * 1000, "0")
							If i = 3 Then GridFour.Text = Format(_layerHeight1 * 1000, "0")
						Case 2
							If i = 1 Then GridFour.Text = Format(OffsetA3 * 1000, "0") & "(La3)"
							If i = 2 Then GridFour.Text = Format(OffsetA2 * 1000, "0") & "(La2)"
							If i = 3 Then GridFour.Text = Format(OffsetA1 * 1000, "0") & "(La1)"
						Case 3
							If i = 1 Then
								' The top step's inner offset is the remainder of half of
								' BaseWidth after the two lower inner offsets, half of f(g, 19)
								' and f(g, 21), both read as mm. Example: 1.2 − 0.3 − 0.3 − 0.45 −
								' 0 = 0.15, shown as 150.
								OffsetA3Inner = BaseWidth / 2! - OffsetA1Inner - OffsetA2Inner - f(g, 19) / 2000 - f(g, 21) / 1000
								GridFour.Text = Format(OffsetA3Inner * 1000, "0") & "(La3')"
							End If
							If i = 2 Then GridFour.Text = Format(OffsetA2Inner * 1000, "0") & "(La2')"
							If i = 3 Then GridFour.Text = Format(OffsetA1Inner * 1000, "0") & "(La1')"
						Case 4
							If i = 1 Then GridFour.Text = Format(OffsetB3 * 1000, "0") & "(Lb3)"
							If i = 2 Then GridFour.Text = Format(OffsetB2 * 1000, "0") & "(Lb2)"
							If i = 3 Then GridFour.Text = Format(OffsetB1 * 1000, "0") & "(Lb1)"
						Case 5
							If i = 1 Then
								' This is the same remainder along b from FoundationWidth, except
								' that the absolute value of f(g, 22) is subtracted.
								OffsetB3Inner = FoundationWidth / 2! - OffsetB1Inner - OffsetB2Inner - f(g, 20) / 2000 - Math.Abs(f(g, 22)) / 1000
								GridFour.Text = Format(OffsetB3Inner * 1000, "0") & "(Lb3')"
							End If
							If i = 2 Then GridFour.Text = Format(OffsetB2Inner * 1000, "0") & "(Lb2')"
							If i = 3 Then GridFour.Text = Format(OffsetB1Inner * 1000, "0") & "(Lb1')"
					End Select
				End If
				j = j + 1
			Loop Until j > 5
			i = i + 1
		Loop Until i > 3
	End Sub
	Private Sub AppendAdditionalLoads()
		' Report text is added only when iris is 4. The heading needs f(i, 49) = 1 and a nonzero
		' value in f(i, 50), f(i, 51) or f(i, 53).
		If iris = 4 Then
			With Me
				Dim i As Short
				i = PedestalIndex
				If f(i, 49) = 1 And (f(i, 50) <> 0 Or f(i, 51) <> 0 Or f(i, 53) <> 0) Then
					_reportText = _reportText & "Дополнительные заданные расчетные нагрузки на подколонник:" & vbCrLf
				End If
				' Each line is written only when its fndop_g, fmadop_g or fqadop_g flag is
				' nonzero, but the printed value comes from f. Forces show three decimals and
				' factors show two, and a blank line closes the Ta section.
				If fndop_g <> 0 Then _reportText = _reportText & "Вертикальная сила N(д) = " & Format(f(i, 50), "0.000") & "т" & vbCrLf
				If fmadop_g <> 0 Then
					_reportText = _reportText & "Момент Ма(д) = " & Format(f(i, 51), "0.000") & "тм" & vbCrLf
					_reportText = _reportText & "Коэффициент длительной части (с учетом Ma) Kma = " & Format(MomentLongTermFactor, "0.00") & vbCrLf
				End If
				If fqadop_g <> 0 Then
					_reportText = _reportText & "Сила Tа(д) = " & Format(f(i, 53), "0.000") & "т" & vbCrLf
					_reportText = _reportText & "Коэффициент длительной части (с учетом Ta) Kqa = " & Format(ShearLongTermFactor, "0.00") & vbCrLf & vbCrLf
				End If
			End With
		End If
	End Sub
End Class
