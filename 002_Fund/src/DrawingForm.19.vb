Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class aut
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Pedestal itrp1 of grade cf: bar diameters and counts from Fund's results for the grade
	''' ipoi (poiskm_2). sfm(ipoi, 3) = "dA/dB" (Text3(13)), sfm(ipoi, 4) = "…/…(nb/na)…"
	''' (Text3(9)), read as the export does (ida, idb, idbk, idak): car1(,,4) = ida, car1(,,5) =
	''' idb, car1(,,6/7) = twice idbk/idak; car1(,,9/10) = the pedestal bar spacing on faces A/B
	''' (f(,60), f(,73)). Nothing is found: the entries stay 0.
	''' </summary>
	Private Sub poiskm()
		Dim s As String
		Dim k As Short
		' slot 8 (section mark from BuildSectionScript) is kept
		For k = 4 To 10
			If k <> 8 Then car1(cf, itrp1, k) = 0
		Next k
		poiskm_2()
		If ipoi = -1 Then Exit Sub
		s = sfm(ipoi, 3)
		car1(cf, itrp1, 4) = Val(Mid(s, InStr(1, s, "/") + 1))
		car1(cf, itrp1, 5) = Val(s)
		s = sfm(ipoi, 4)
		s = Mid(s, InStr(1, s, "/") + 1)
		car1(cf, itrp1, 6) = 2 * Val(Mid(s, InStr(1, s, "(") + 1))
		car1(cf, itrp1, 7) = 2 * Val(Mid(s, InStr(1, s, "/") + 1))
		car1(cf, itrp1, 9) = f(ipoi, 60)
		car1(cf, itrp1, 10) = f(ipoi, 73)
	End Sub

	''' <summary>
	''' Sole bars of grade cf from Fund's results for ipoi: bottom mesh sfm(ipoi, 2) = "dA/dB"
	''' (Text3(8)), top mesh = the "dA/dB" part of sfm(ipoi, 4) before "(". car3/car5 hold the
	''' bars along Y, car4/car6 those along X: (,3) diameter, (,4) count at the sole spacing
	''' f(ipoi, 61), else Fund's MenuItem05 (0 when the diameter is 0).
	''' </summary>
	Private Sub poiskm_1()
		Dim s As String
		Dim lx, ly, st As Single
		car3(cf, 3) = 0 : car3(cf, 4) = 0 : car4(cf, 3) = 0 : car4(cf, 4) = 0
		car5(cf, 3) = 0 : car5(cf, 4) = 0 : car6(cf, 3) = 0 : car6(cf, 4) = 0
		poiskm_2()
		If ipoi = -1 Then Exit Sub
		s = sfm(ipoi, 2)
		car4(cf, 3) = Val(s)
		car3(cf, 3) = Val(Mid(s, InStr(1, s, "/") + 1))
		s = sfm(ipoi, 4)
		If InStr(1, s, "(") > 0 Then s = VB.Left(s, InStr(1, s, "(") - 1)
		car6(cf, 3) = Val(s)
		car5(cf, 3) = Val(Mid(s, InStr(1, s, "/") + 1))
		' sx_/sy_ are swapped while the section is turned (MirrorFlag = 1)
		If MirrorFlag = 0 Then lx = sx_(cf, 1) : ly = sy_(cf, 1) Else lx = sy_(cf, 1) : ly = sx_(cf, 1)
		st = f(ipoi, 61)
		If st <= 0 Then st = Val(My.Forms.Fund.MenuItem05.Text)
		If st <= 0 Then Exit Sub
		If car3(cf, 3) > 0 Then car3(cf, 4) = Int((lx - Val(UtilMenuItem.Text)) / st) + 1
		If car4(cf, 3) > 0 Then car4(cf, 4) = Int((ly - Val(UtilMenuItem.Text)) / st) + 1
		If car5(cf, 3) > 0 Then car5(cf, 4) = Int((lx - Val(UtilMenuItem.Text)) / st) + 1
		If car6(cf, 3) > 0 Then car6(cf, 4) = Int((ly - Val(UtilMenuItem.Text)) / st) + 1
	End Sub

	''' <summary>
	''' Callout of one stirrup in the pedestal section (ScriptBuffer): leader from (x, y) to
	''' (kx, ky) with a shelf of length sh, and the next mark of this pedestal,
	''' car2(cf, ii_trans, _valueIch + 1), the marks risog stored in the same order with irisg = 0.
	''' The stirrup line weight udpop is set back afterwards.
	''' </summary>
	Private Sub vinx(ByVal x As Single, ByVal y As Single, ByVal kx As Single, ByVal ky As Single, ByVal sh As Single)
		Dim tx As Single
		ScriptBuffer = ScriptBuffer & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & uk
		ScriptBuffer = ScriptBuffer & "(command ""_leader"""
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(x / vsc, "0") & ") (+ y1 " & Format(y / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(kx / vsc, "0") & ") (+ y1 " & Format(ky / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((kx + sh) / vsc, "0") & ") (+ y1 " & Format(ky / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " ""_f"" ""_n"" """" """" ""_n"")" & uk
		ScriptBuffer = ScriptBuffer & usselt3 & uk
		tx = kx
		If sh < 0 Then tx = kx + sh
		ScriptBuffer = ScriptBuffer & "(command ""_text"" (list (+ x1 " & Format((tx + TextScale) / vsc, "0") & ") (+ y1 " & Format((ky + TextScale) / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " """ & Str(Val(acad.Text1.Text) * TextScale / vsc) & """ ""0"" """ & Format(car2(cf, ii_trans, _valueIch + 1), "0") & """)" & uk
		_valueIch = _valueIch + 1
		ScriptBuffer = ScriptBuffer & "(command ""_-lweight"" """ & udpop & """ )" & uk
		ScriptBuffer = ScriptBuffer & usselt4 & uk
	End Sub

	' Выноска ромбовидных хомутов "2_": нижний (ширина, 5 болтов снизу) и/или боковой (высота, 5 сбоку)
	Private Sub vin1()
		If PlateWidth <= PlateHeight And BottomBoltCount = 5 Then
			vinx(EdgeOffset + SpacingA - _floatQdx, EdgeOffset + SpacingB - _floatQdy, -(15 + 8 * _valueIch) * TextScale, EdgeOffset + SpacingB + 5 * TextScale, -5 * TextScale)
		End If
		If PlateHeight <= PlateWidth And TopBoltCount = 5 And Not (PlateWidth = PlateHeight And BottomBoltCount = 5) Then
			vinx(EdgeOffset + SpacingA - _floatQdx, PlateHeight - EdgeOffset - SpacingB + _floatQdy, -(15 + 8 * _valueIch) * TextScale, PlateHeight - EdgeOffset - SpacingB + 5 * TextScale, -5 * TextScale)
		End If
	End Sub

	' Название сечения подколонника ii_trans по его метке разреза car1(,,8) ("а-а", как на разрезе)
	Private Sub vin2()
		Dim s As String
		If car1(cf, ii_trans, 8) <= 0 Then Exit Sub
		s = Chr(223 + car1(cf, ii_trans, 8))
		ScriptBuffer = ScriptBuffer & usselt3 & uk
		ScriptBuffer = ScriptBuffer & "(command ""_text"" (list (+ x1 " & Format((PlateWidth / 2 - 8 * TextScale) / vsc, "0") & ") (+ y1 " & Format((PlateHeight + 35 * TextScale) / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " """ & Str(7 * TextScale / vsc) & """ ""0"" """ & s & "-" & s & """)" & uk
		ScriptBuffer = ScriptBuffer & usselt2 & uk
	End Sub

	' Выноска левого разрезного хомута "4_" (вертикальная ветвь у позиции ii_trans1 снизу)
	Private Sub vin3()
		vinx(SpacingA * (ii_trans1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2, PlateHeight / 2, SpacingA * (ii_trans1 - 1) + EdgeOffset + 5 * TextScale, -(15 + 8 * _valueIch) * TextScale, 5 * TextScale)
	End Sub

	' Выноска правого разрезного хомута "4_"
	Private Sub vin4()
		vinx(SpacingA * (ii_trans1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2, PlateHeight / 2, SpacingA * (ii_trans1 - 1) + EdgeOffset + 5 * TextScale, -(15 + 8 * _valueIch) * TextScale, 5 * TextScale)
	End Sub

	' Выноска первой шпильки "3_" нижнего ряда
	Private Sub vin5()
		vinx(SpacingA * (ii_trans1 - 1) + EdgeOffset, PlateHeight / 2, SpacingA * (ii_trans1 - 1) + EdgeOffset + 5 * TextScale, -(15 + 8 * _valueIch) * TextScale, 5 * TextScale)
	End Sub

	' Выноска нижнего разрезного хомута "4_" (горизонтальная ветвь у позиции ii_trans1 сбоку)
	Private Sub vin6()
		Dim y As Single = SpacingB * (ii_trans1 - 1) + EdgeOffset - BoltDiameter / 2 - PlateThickness / 2
		vinx(PlateWidth / 2, y, -(15 + 8 * _valueIch) * TextScale, y - 5 * TextScale, -5 * TextScale)
	End Sub

	' Выноска верхнего разрезного хомута "4_"
	Private Sub vin7()
		Dim y As Single = SpacingB * (ii_trans1 - 1) + EdgeOffset + BoltDiameter / 2 + PlateThickness / 2
		vinx(PlateWidth / 2, y, -(15 + 8 * _valueIch) * TextScale, y + 5 * TextScale, -5 * TextScale)
	End Sub

	' Выноска первой шпильки "5_" бокового ряда
	Private Sub vin8()
		Dim y As Single = SpacingB * (ii_trans1 - 1) + EdgeOffset
		vinx(PlateWidth / 2, y, -(15 + 8 * _valueIch) * TextScale, y + 5 * TextScale, -5 * TextScale)
	End Sub

	' Выноска замкнутого хомута "1_" (левая ветвь между первыми стержнями)
	Private Sub vin9()
		Dim y As Single = EdgeOffset + SpacingB / 2
		vinx(EdgeOffset - BoltDiameter / 2 - PlateThickness / 2, y, -(15 + 8 * _valueIch) * TextScale, y + 5 * TextScale, -5 * TextScale)
	End Sub

	''' <summary>
	''' Pedestal _valueIiTr in the section (ScriptBuffer, line weight set by the caller): its
	''' outline PlateWidth x PlateHeight and its stops (упоры) ox, oy, sized b x s1 from ShowItem1/2
	''' and shifted by os_, drawn in pairs as on the plan.
	''' </summary>
	Private Sub iipp()
		Dim bz As Short
		Dim b, s1, x, y As Single
		Dim j As Short = _valueIiTr
		ScriptBuffer = ScriptBuffer & "(command ""_line"" (list (+ x1 0) (+ y1 0))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 0) (+ y1 " & Format(PlateHeight / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(PlateWidth / vsc, "0") & ") (+ y1 " & Format(PlateHeight / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(PlateWidth / vsc, "0") & ") (+ y1 0))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 0) (+ y1 0)) _c)" & uk
		b = Val(ShowItem1.Text)
		s1 = Val(ShowItem2.Text)
		For bz = 1 To 2
			If Math.Abs(ox(cf, j, bz)) = 33000 Then Continue For
			x = PlateWidth / 2 + ox(cf, j, bz)
			y = PlateHeight / 2 + oy(cf, j, bz)
			If oo(cf, j, bz) = 33000 Then
				' упор поперек Y: пара при +oy и -oy
				y = y + os_(cf, j, bz)
				iippr(x - b / 2, y, x + b / 2, y + s1)
				iippr(x - b / 2, y - 2 * oy(cf, j, bz) - s1, x + b / 2, y - 2 * oy(cf, j, bz))
			Else
				' упор поперек X: пара при +ox и -ox
				x = x + os_(cf, j, bz)
				iippr(x - s1, y - b / 2, x, y + b / 2)
				iippr(x - 2 * ox(cf, j, bz), y - b / 2, x - 2 * ox(cf, j, bz) + s1, y + b / 2)
			End If
		Next bz
	End Sub

	' Прямоугольник (xa, ya)-(xb, yb) от угла подколонника (для iipp)
	Private Sub iippr(ByVal xa As Single, ByVal ya As Single, ByVal xb As Single, ByVal yb As Single)
		ScriptBuffer = ScriptBuffer & "(command ""_line"""
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(xa / vsc, "0") & ") (+ y1 " & Format(ya / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(xa / vsc, "0") & ") (+ y1 " & Format(yb / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(xb / vsc, "0") & ") (+ y1 " & Format(yb / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(xb / vsc, "0") & ") (+ y1 " & Format(ya / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(xa / vsc, "0") & ") (+ y1 " & Format(ya / vsc, "0") & ")) _c)" & uk
	End Sub

	''' <summary>
	''' Cage (каркас) of the last pedestal risog drew (ii_trans), as a side view at a picked point:
	''' the two outer bars over their length car1(,,3), stirrups every 300 from 100 below the top
	''' (as "шаг 300" on the section), the callouts of the bar mark car1(,,1) and of the stirrup
	''' marks car2(,,1..5), and the height dimension.
	''' </summary>
	Private Sub karkas()
		Dim hk, y, xl, xr As Single
		Dim k, j As Short
		Dim s As String
		hk = car1(cf, ii_trans, 3)
		If hk <= 0 Or PlateWidth <= 0 Then Exit Sub
		xl = EdgeOffset - BoltDiameter / 2 - PlateThickness / 2
		xr = PlateWidth - xl
		ScriptBuffer = ScriptBuffer & usselt2 & uk
		ScriptBuffer = ScriptBuffer & "(setvar ""celtype"" """ & acad.Combo1(1).Text & """)" & uk
		ScriptBuffer = ScriptBuffer & "( setq xy1 ( getpoint ""Укажите левый нижний угол каркаса подколонника:"" ))" & uk
		ScriptBuffer = ScriptBuffer & "( setq x1  ( car xy1))" & uk
		ScriptBuffer = ScriptBuffer & "( setq y1  ( cadr xy1))" & uk
		ScriptBuffer = ScriptBuffer & usselt4 & uk
		' продольные стержни
		ScriptBuffer = ScriptBuffer & "(command ""_-lweight"" """ & acad.Text2(10).Text & """ )" & uk
		ScriptBuffer = ScriptBuffer & "(command ""_line"" (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ") (+ y1 0)) (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ") (+ y1 " & Format(hk / vsc, "0") & ")) _c)" & uk
		ScriptBuffer = ScriptBuffer & "(command ""_line"" (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ") (+ y1 0)) (list (+ x1 " & Format((PlateWidth - EdgeOffset) / vsc, "0") & ") (+ y1 " & Format(hk / vsc, "0") & ")) _c)" & uk
		' хомуты
		ScriptBuffer = ScriptBuffer & "(command ""_-lweight"" """ & udpop & """ )" & uk
		y = hk - 100
		Do While y > 0
			ScriptBuffer = ScriptBuffer & "(command ""_line"" (list (+ x1 " & Format(xl / vsc, "0") & ") (+ y1 " & Format(y / vsc, "0") & ")) (list (+ x1 " & Format(xr / vsc, "0") & ") (+ y1 " & Format(y / vsc, "0") & ")) _c)" & uk
			y = y - 300
		Loop
		' марки хомутов без повторов
		s = ""
		For k = 1 To 5
			If car2(cf, ii_trans, k) = 0 Then Continue For
			For j = 1 To k - 1
				If car2(cf, ii_trans, j) = car2(cf, ii_trans, k) Then Exit For
			Next j
			If j < k Then Continue For
			If s <> "" Then s = s & ","
			s = s & Format(car2(cf, ii_trans, k), "0")
		Next k
		ScriptBuffer = ScriptBuffer & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & uk
		ScriptBuffer = ScriptBuffer & "(command ""_leader"" (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ") (+ y1 " & Format(hk / 2 / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-15 * TextScale / vsc, "0") & ") (+ y1 " & Format((hk / 2 + 10 * TextScale) / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-20 * TextScale / vsc, "0") & ") (+ y1 " & Format((hk / 2 + 10 * TextScale) / vsc, "0") & ")) ""_f"" ""_n"" """" """" ""_n"")" & uk
		ScriptBuffer = ScriptBuffer & "(command ""_leader"" (list (+ x1 " & Format(xr / vsc, "0") & ") (+ y1 " & Format((hk - 100) / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth + 15 * TextScale) / vsc, "0") & ") (+ y1 " & Format((hk - 100 + 10 * TextScale) / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format((PlateWidth + 35 * TextScale) / vsc, "0") & ") (+ y1 " & Format((hk - 100 + 10 * TextScale) / vsc, "0") & ")) ""_f"" ""_n"" """" """" ""_n"")" & uk
		ScriptBuffer = ScriptBuffer & usselt3 & uk
		ScriptBuffer = ScriptBuffer & "(command ""_text"" (list (+ x1 " & Format(-19 * TextScale / vsc, "0") & ") (+ y1 " & Format((hk / 2 + 11 * TextScale) / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " """ & Str(Val(acad.Text1.Text) * TextScale / vsc) & """ ""0"" """ & Format(car1(cf, ii_trans, 1), "0") & """)" & uk
		ScriptBuffer = ScriptBuffer & "(command ""_text"" (list (+ x1 " & Format((PlateWidth + 16 * TextScale) / vsc, "0") & ") (+ y1 " & Format((hk - 100 + 11 * TextScale) / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " """ & Str(Val(acad.Text1.Text) * TextScale / vsc) & """ ""0"" """ & s & """)" & uk
		ScriptBuffer = ScriptBuffer & "(command ""_text"" (list (+ x1 " & Format((PlateWidth + 16 * TextScale) / vsc, "0") & ") (+ y1 " & Format((hk - 100 + 9 * TextScale - Val(acad.Text1.Text) * TextScale) / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " """ & Str(Val(acad.Text1.Text) * TextScale / vsc) & """ ""0"" ""шаг 300"")" & uk
		' высота каркаса
		ScriptBuffer = ScriptBuffer & "(command ""_-lweight"" """ & acad.Text2(8).Text & """ )" & uk
		ScriptBuffer = ScriptBuffer & "(command ""_dimlinear"" (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ") (+ y1 0))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(EdgeOffset / vsc, "0") & ") (+ y1 " & Format(hk / vsc, "0") & "))"
		ScriptBuffer = ScriptBuffer & " (list (+ x1 " & Format(-30 * TextScale / vsc, "0") & ") (+ y1 " & Format(hk / 2 / vsc, "0") & ")))" & uk
		ScriptBuffer = ScriptBuffer & "(command ""_-lweight"" """ & acad.Text2(1).Text & """ )" & uk
		ScriptBuffer = ScriptBuffer & usselt2 & uk
	End Sub

	''' <summary>
	''' Plan (ul): position numbers of the anchor bolts and their callouts. Bolt pairs (slots m,
	''' m + 1) of grade cf with the same diameter code, steel (vbm/vbm1, +12) and length vb_
	''' get one number cbv(cf, j, pair), taken from Text1(16) when new; rashod lists the bolts by
	''' these numbers. Each number is called out once per pedestal, from its first bolt.
	''' </summary>
	Private Sub bolt_v()
		Dim j, m, k, jj, mm, n As Short
		Dim x, y As Single
		For j = 1 To 6
			For k = 1 To 24
				cbv(cf, j, k) = 0
			Next k
		Next j
		ul = ul & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & uk
		For j = 1 To ckp
			For m = 1 To 47 Step 2
				If Math.Abs(bx(cf, j, m)) = 33000 Then Exit For
				k = Fix(m / 2 + 0.5)
				n = 0
				' такой же болт уже пронумерован
				For jj = 1 To j
					For mm = 1 To 47 Step 2
						If jj = j And mm = m Then Exit For
						If Math.Abs(bx(cf, jj, mm)) = 33000 Then Exit For
						If boltKod(jj, mm) = boltKod(j, m) And vb_(cf, jj, mm) = vb_(cf, j, m) Then n = cbv(cf, jj, Fix(mm / 2 + 0.5)) : Exit For
					Next mm
					If n <> 0 Then Exit For
				Next jj
				If n <> 0 Then
					cbv(cf, j, k) = n
					' номер уже вынесен на этом подколоннике
					For mm = 1 To m - 2 Step 2
						If cbv(cf, j, Fix(mm / 2 + 0.5)) = n Then Exit For
					Next mm
					If mm < m Then Continue For
				Else
					cbv(cf, j, k) = Val(Text1(16).Text)
					Text1(16).Text = Str(1 + Val(Text1(16).Text))
				End If
				x = (k5(cf, j) + px(cf, j) / 2 + bx(cf, j, m)) / vsc
				y = (sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + by(cf, j, m))) / vsc
				ul = ul & usselt1 & uk
				ul = ul & "(command ""_leader"" (list (+ x1 " & Format(x, "0") & ") (+ y1 " & Format(y, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(x + 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format(y + 10 * vsc1 / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(x + 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format(y + 10 * vsc1 / vsc, "0") & ")) ""_f"" ""_n"" """" """" ""_n"")" & uk
				ul = ul & usselt3 & uk
				ul = ul & "(command ""_text"" (list (+ x1 " & Format(x + 11 * vsc1 / vsc, "0") & ") (+ y1 " & Format(y + 12 * vsc1 / vsc, "0") & "))"
				ul = ul & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" """ & Str(cbv(cf, j, k)) & """)" & uk
			Next m
		Next j
		ul = ul & usselt1 & uk
	End Sub

	' Код болта слота m подколонника j: диаметр*100 + марка стали (vbm до 24-го слота, дальше vbm1)
	Private Function boltKod(ByVal j As Short, ByVal m As Short) As Integer
		If m < 25 Then
			boltKod = vbm(cf, j, Fix(m / 2 + 0.5)) * 100 + vbm(cf, j, Fix(m / 2 + 0.5) + 12)
		Else
			boltKod = vbm1(cf, j, Fix((m - 24) / 2 + 0.5)) * 100 + vbm1(cf, j, Fix((m - 24) / 2 + 0.5) + 12)
		End If
	End Function

	''' <summary>
	''' Plan (ul): position numbers of the stops (шпоры/упоры) and their callouts. Each stop bz of
	''' pedestal j (ox not ±33000) gets cshv(cf, j, bz) from Text1(16) (rashod lists one "Лист"
	''' per stop), called out from its first copy as it is drawn on the plan.
	''' </summary>
	Private Sub shpora_v()
		Dim j, bz As Short
		Dim x, y As Single
		ul = ul & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & uk
		For j = 1 To 6
			For bz = 1 To 2
				cshv(cf, j, bz) = 0
				If j > ckp Then Continue For
				If Math.Abs(ox(cf, j, bz)) = 33000 Then Continue For
				cshv(cf, j, bz) = Val(Text1(16).Text)
				Text1(16).Text = Str(1 + Val(Text1(16).Text))
				x = (k5(cf, j) + px(cf, j) / 2 + ox(cf, j, bz)) / vsc
				y = (sy_(cf, 1) - (k7(cf, j) + py(cf, j) / 2 + oy(cf, j, bz))) / vsc
				If oo(cf, j, bz) = 33000 Then y = y - os_(cf, j, bz) / vsc Else x = x + os_(cf, j, bz) / vsc
				ul = ul & usselt1 & uk
				ul = ul & "(command ""_leader"" (list (+ x1 " & Format(x, "0") & ") (+ y1 " & Format(y, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(x - 10 * vsc1 / vsc, "0") & ") (+ y1 " & Format(y + 10 * vsc1 / vsc, "0") & "))"
				ul = ul & " (list (+ x1 " & Format(x - 20 * vsc1 / vsc, "0") & ") (+ y1 " & Format(y + 10 * vsc1 / vsc, "0") & ")) ""_f"" ""_n"" """" """" ""_n"")" & uk
				ul = ul & usselt3 & uk
				ul = ul & "(command ""_text"" (list (+ x1 " & Format(x - 19 * vsc1 / vsc, "0") & ") (+ y1 " & Format(y + 12 * vsc1 / vsc, "0") & "))"
				ul = ul & " """ & Str(Val(acad.Text1.Text) * vsc1 / vsc) & """ ""0"" """ & Str(cshv(cf, j, bz)) & """)" & uk
			Next bz
		Next j
		ul = ul & usselt1 & uk
	End Sub

	''' <summary>
	''' Plan (ul): the digital axis of the vertical foundation axis from Text1(18)
	''' "offset/label/leader" — bubble with the label below the axis line (which ends at
	''' vsh - 10*vsc1), the leader text, and with an offset the axis line and its dimension to
	''' the foundation centre; the same as the code after it does for Text1(21).
	''' </summary>
	Private Sub os_cifr()
		Dim t() As String
		Dim y1, y2 As String
		Dim ot, pp As Short
		Dim xc As Single
		t = Split(Text1(18).Text, "/", 3)
		y1 = "" : y2 = ""
		If UBound(t) >= 1 Then y1 = t(1)
		If UBound(t) >= 2 Then y2 = t(2)
		vsho11 = Val(Text1(18).Text) / vsc
		xc = (sx_(cf, 1) / 2) / vsc + vsho11
		If vsho11 <= 0 Then pp = 1 Else pp = -1
		If y2 <> "" Then
			ul = ul & "(command ""_-lweight"" """ & acad.Text2(9).Text & """ )" & uk
			ul = ul & "(command ""_leader"" (list (+ x1 " & Format(xc, "0") & ") (+ y1 " & Format(vsh - 5 * vsc1 / vsc, "0") & "))"
			ul = ul & " (list (+ x1 " & Format(xc - 15 * pp * vsc1 / vsc, "0") & ") (+ y1 " & Format(vsh - 15 * vsc1 / vsc, "0") & ")) ""_a"" """ & y2 & """ """")" & uk
		End If
		ul = ul & "(command ""_-lweight"" """ & acad.Text2(0).Text & """ )" & uk
		If y1 <> "" Then
			ul = ul & "(command ""_circle"" (list (+ x1 " & Format(xc, "0") & ") (+ y1 " & Format(vsh - 16 * vsc1 / vsc, "0") & ")) " & Format(6 * vsc1 / vsc, "0") & ")" & uk
			If Len(y1) = 1 Then ot = 1
			If Len(y1) = 2 Then ot = 3
			If Len(y1) >= 3 Then ot = 5
			ul = ul & "(command ""_-lweight"" """ & acad.Text2(4).Text & """ )" & uk
			ul = ul & "(command ""_text"" (list (+ x1 " & Format(xc - ot * vsc1 / vsc, "0") & ") (+ y1 " & Format(vsh - 19 * vsc1 / vsc, "0") & "))"
			ul = ul & " """ & Str(5 * vsc1 / vsc) & """ ""0"" """ & y1 & """)" & uk
		End If
		If vsho11 <> 0 Then
			ul = ul & "(command ""_-lweight"" """ & acad.Text2(0).Text & """ )" & uk
			ul = ul & "(command ""_line"" (list (+ x1 " & Format(xc, "0") & ") (+ y1 " & Format(vsh - 10 * vsc1 / vsc, "0") & "))"
			ul = ul & " (list (+ x1 " & Format(xc, "0") & ") (+ y1 " & Format(vsh, "0") & ")) _c)" & uk
			ul = ul & "(command ""_-lweight"" """ & acad.Text2(8).Text & """ )" & uk
			ul = ul & "(command ""_dimlinear"" (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc, "0") & ") (+ y1 " & Format(vsh - 5 * vsc1 / vsc, "0") & "))"
			ul = ul & " (list (+ x1 " & Format(xc, "0") & ") (+ y1 " & Format(vsh - 5 * vsc1 / vsc, "0") & "))"
			ul = ul & " (list (+ x1 " & Format((sx_(cf, 1) / 2) / vsc + vsho11 / 2, "0") & ") (+ y1 " & Format(vsh - 8 * vsc1 / vsc, "0") & ")))" & uk
		End If
	End Sub
End Class
