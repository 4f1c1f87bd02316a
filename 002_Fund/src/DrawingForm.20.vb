Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class aut
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Copies the data of grade c1 to grade c2 in each array of a (j1 = -1), or of pedestal j1
	''' of grade c1 to pedestal j2 of grade c2 (arrays indexed (grade, pedestal, ...)).
	''' </summary>
	Private Sub kop(ByVal a() As Array, ByVal c1 As Short, ByVal j1 As Short, ByVal c2 As Short, ByVal j2 As Short)
		Dim n As Integer
		For Each m As Array In a
			n = m.Length \ m.GetLength(0)
			If j1 < 0 Then
				System.Array.Copy(m, c1 * n, m, c2 * n, n)
			Else
				n = n \ m.GetLength(1)
				System.Array.Copy(m, (c1 * m.GetLength(1) + j1) * n, m, (c2 * m.GetLength(1) + j2) * n, n)
			End If
		Next m
	End Sub

	Private Function podk_m() As Array()
		Return New Array() {k5, k6, k7, k8, h, pa, px, py, dx, dy, ox, oy, oh, oo, os_, hb, bx, by, vb_, vbm, vbm1, cbv}
	End Function

	' Пустой подколонник j марки c: без размеров, болтов и упоров (33000, как в InitializeTables)
	Private Sub pusto(ByVal c As Short, ByVal j As Short)
		Dim i As Short
		px(c, j) = 33000 : py(c, j) = 33000 : dx(c, j) = 33000 : dy(c, j) = 33000 : h(c, j) = 33000 : pa(c, j) = 33000
		For i = 1 To 2
			ox(c, j, i) = 33000 : oy(c, j, i) = 33000 : oh(c, j, i) = 33000 : oo(c, j, i) = 33000 : os_(c, j, i) = 33000
		Next i
		For i = 1 To 48
			hb(c, j, i) = 33000 : bx(c, j, i) = 33000 : by(c, j, i) = 33000
		Next i
	End Sub

	' Подколонник cp из Text1(5,4,3,2,8): Px, Py, смещение Dx, Dy его оси от оси подошвы, H
	Private Sub podk()
		px(cf, cp) = Val(Text1(5).Text)
		py(cf, cp) = Val(Text1(4).Text)
		dx(cf, cp) = Val(Text1(3).Text)
		dy(cf, cp) = Val(Text1(2).Text)
		h(cf, cp) = Val(Text1(8).Text)
		If Combo2.Text = "есть" Then pa(cf, cp) = 1 Else pa(cf, cp) = 0
		k5(cf, cp) = sx_(cf, 1) / 2 + dx(cf, cp) - px(cf, cp) / 2
		k6(cf, cp) = k5(cf, cp) + px(cf, cp)
		k7(cf, cp) = sy_(cf, 1) / 2 + dy(cf, cp) - py(cf, cp) / 2
		k8(cf, cp) = k7(cf, cp) + py(cf, cp)
	End Sub

	' Подколонник: добавить
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		If cf < 1 Or ckp >= 6 Then Beep() : Exit Sub
		ckp = ckp + 1
		cp = ckp
		pusto(cf, cp)
		podk()
		ckb = 0 : cb = 0 : cksh = 0
		ris()
	End Sub

	' Подколонник: изменить выбранный
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		If cf < 1 Or ckp = 0 Then Exit Sub
		podk()
		ris()
	End Sub

	' Подколонник: удалить выбранный, следующие сдвигаются на его место
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Dim j As Short
		If cf < 1 Or ckp = 0 Then Exit Sub
		For j = cp To ckp - 1
			kop(podk_m(), cf, j + 1, cf, j)
		Next j
		pusto(cf, ckp)
		ckp = ckp - 1
		cp = 0 : ckb = 0 : cb = 0 : cksh = 0
		If ckp > 0 Then Command3_Click(Command3, New System.EventArgs()) Else ris()
	End Sub

	' Ступени: размеры ступени s по ее краям
	Private Sub stup(ByVal s As Short)
		sx_(cf, s) = k_2(cf, s) - k_1(cf, s)
		sy_(cf, s) = k_4(cf, s) - k_3(cf, s)
		vc3 = 555
		Command9_Click(Command9, New System.EventArgs())
	End Sub

	' Ступень: добавить сверху, высота hc Text1(7), вылет bc Text1(6) со всех сторон
	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		Dim s As Short
		Dim b As Single
		If cf < 1 Or ckpl >= 5 Then Beep() : Exit Sub
		b = Val(Text1(6).Text)
		s = ckpl + 1
		If k_2(cf, s - 1) - k_1(cf, s - 1) <= 2 * b Or k_4(cf, s - 1) - k_3(cf, s - 1) <= 2 * b Then Beep() : Exit Sub
		k_1(cf, s) = k_1(cf, s - 1) + b
		k_2(cf, s) = k_2(cf, s - 1) - b
		k_3(cf, s) = k_3(cf, s - 1) + b
		k_4(cf, s) = k_4(cf, s - 1) - b
		hc(cf, s) = Val(Text1(7).Text)
		ckpl = s
		cpl = s * 10 + cpl Mod 10
		stup(s)
	End Sub

	' Ступень: изменить высоту выбранной и ее вылет со стороны Command11 (у подошвы - только высоту)
	Private Sub Command8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command8.Click
		Dim s As Short
		Dim b As Single
		s = Fix(cpl / 10)
		If cf < 1 Or s < 1 Or s > ckpl Then Exit Sub
		hc(cf, s) = Val(Text1(7).Text)
		b = Val(Text1(6).Text)
		If s > 1 Then
			Select Case cpl Mod 10
				Case 1 : k_2(cf, s) = k_2(cf, s - 1) - b
				Case 2 : k_3(cf, s) = k_3(cf, s - 1) + b
				Case 3 : k_1(cf, s) = k_1(cf, s - 1) + b
				Case 4 : k_4(cf, s) = k_4(cf, s - 1) - b
			End Select
		End If
		stup(s)
	End Sub

	' Ступень: удалить верхнюю (подошва остается)
	Private Sub Command10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command10.Click
		If cf < 1 Or ckpl <= 1 Then Beep() : Exit Sub
		sx_(cf, ckpl) = 33000 : sy_(cf, ckpl) = 33000 : hc(cf, ckpl) = 33000
		ckpl = ckpl - 1
		cpl = ckpl * 10 + cpl Mod 10
		vc3 = 555
		Command9_Click(Command9, New System.EventArgs())
	End Sub

	' Болт (Option1): Bx, By от оси подколонника cp, hб - Text1(9,10,11); упор (Option2): Ox, Oy, hу, S - Text1(14,13,12,20)
	Private Sub bolt_upor(ByVal i As Short)
		If Option1.Checked Then
			bx(cf, cp, i) = Val(Text1(9).Text)
			by(cf, cp, i) = Val(Text1(10).Text)
			hb(cf, cp, i) = Val(Text1(11).Text)
		Else
			ox(cf, cp, i) = Val(Text1(14).Text)
			oy(cf, cp, i) = Val(Text1(13).Text)
			oh(cf, cp, i) = Val(Text1(12).Text)
			os_(cf, cp, i) = Val(Text1(20).Text)
		End If
		ris()
	End Sub

	' Болт\упор: добавить к выбранному подколоннику (болтов до 48, упоров до 2)
	Private Sub Command15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command15.Click
		Dim i As Short
		If cf < 1 Or ckp = 0 Then Beep() : Exit Sub
		If Option1.Checked Then
			If ckb >= 48 Then Beep() : Exit Sub
			ckb = ckb + 1
			cb = ckb
			bolt_upor(cb)
		Else
			For i = 1 To 2
				If ox(cf, cp, i) = 33000 Then Exit For
			Next i
			If i > 2 Then Beep() : Exit Sub
			cksh = i
			_hasExtraDimensions = i
			bolt_upor(i)
		End If
	End Sub

	' Болт\упор: изменить выбранный
	Private Sub Command16_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command16.Click
		If cf < 1 Or ckp = 0 Then Exit Sub
		If Option1.Checked Then
			If cb < 1 Or cb > ckb Then Exit Sub
			bolt_upor(cb)
		Else
			If _hasExtraDimensions < 1 Or _hasExtraDimensions > 2 Then Exit Sub
			If ox(cf, cp, _hasExtraDimensions) = 33000 Then Exit Sub
			bolt_upor(_hasExtraDimensions)
		End If
	End Sub

	' Болт\упор: удалить выбранный, следующие сдвигаются на его место
	Private Sub Command18_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command18.Click
		Dim i As Short
		If cf < 1 Or ckp = 0 Then Exit Sub
		If Option1.Checked Then
			If cb < 1 Or cb > ckb Then Exit Sub
			For i = cb To ckb - 1
				bx(cf, cp, i) = bx(cf, cp, i + 1) : by(cf, cp, i) = by(cf, cp, i + 1) : hb(cf, cp, i) = hb(cf, cp, i + 1)
			Next i
			bx(cf, cp, ckb) = 33000 : by(cf, cp, ckb) = 33000 : hb(cf, cp, ckb) = 33000
			ckb = ckb - 1
			If cb > ckb Then cb = ckb
		Else
			If _hasExtraDimensions < 1 Or _hasExtraDimensions > 2 Then Exit Sub
			If _hasExtraDimensions = 1 Then
				ox(cf, cp, 1) = ox(cf, cp, 2) : oy(cf, cp, 1) = oy(cf, cp, 2) : oh(cf, cp, 1) = oh(cf, cp, 2)
				os_(cf, cp, 1) = os_(cf, cp, 2) : oo(cf, cp, 1) = oo(cf, cp, 2)
			End If
			ox(cf, cp, 2) = 33000 : oy(cf, cp, 2) = 33000 : oh(cf, cp, 2) = 33000 : os_(cf, cp, 2) = 33000 : oo(cf, cp, 2) = 33000
			cksh = 0
			If ox(cf, cp, 1) <> 33000 Then cksh = 1
			_hasExtraDimensions = cksh
		End If
		ris()
	End Sub

	' Положение упора: выбранный упор поворачивается (oo 33000 <-> 0, как в obmen)
	Private Sub Command20_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command20.Click
		If cf < 1 Or ckp = 0 Or _hasExtraDimensions < 1 Or _hasExtraDimensions > 2 Then Exit Sub
		If oo(cf, cp, _hasExtraDimensions) = 33000 Then oo(cf, cp, _hasExtraDimensions) = 0 Else oo(cf, cp, _hasExtraDimensions) = 33000
		ris()
	End Sub

	' Вспомогательная сетка cet: 0 -> 50 -> 100 -> 0 мм
	Private Sub Command21_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command21.Click
		If cet >= 100 Then cet = 0 Else cet = cet + 50
		Command21.Text = "Сетка" + Str(cet) + " x" + Str(cet) + " мм"
		Frame5.Text = "План\Сечение - сетка" + Str(cet) + " x" + Str(cet) + " мм"
		ris()
	End Sub

	' Отм. A-B: отметка подошвы Text1(19) и размеры подошвы A, B Text1(0,1); ступени и
	' подколонники остаются на своих местах относительно оси подошвы
	Private Sub Command23_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command23.Click
		Dim a, b As Single
		Dim j As Short
		If cf < 1 Then Exit Sub
		tex()
		vyn(cf) = Val(Text1(19).Text)
		If Val(Text1(0).Text) = 0 Or Val(Text1(1).Text) = 0 Then Exit Sub
		a = (Val(Text1(0).Text) - sx_(cf, 1)) / 2
		b = (Val(Text1(1).Text) - sy_(cf, 1)) / 2
		sx_(cf, 1) = Val(Text1(0).Text) : k_2(cf, 1) = sx_(cf, 1)
		sy_(cf, 1) = Val(Text1(1).Text) : k_4(cf, 1) = sy_(cf, 1)
		For j = 2 To ckpl
			k_1(cf, j) = k_1(cf, j) + a : k_2(cf, j) = k_2(cf, j) + a
			k_3(cf, j) = k_3(cf, j) + b : k_4(cf, j) = k_4(cf, j) + b
		Next j
		For j = 1 To ckp
			k5(cf, j) = k5(cf, j) + a : k6(cf, j) = k6(cf, j) + a
			k7(cf, j) = k7(cf, j) + b : k8(cf, j) = k8(cf, j) + b
		Next j
		ris()
	End Sub

	Private Function marka_m() As Array()
		Return New Array() {sx_, sy_, hc, k_1, k_2, k_3, k_4, k5, k6, k7, k8, h, pa, px, py, dx, dy, ox, oy, oh, oo, os_, hb, bx, by, vb_, vbm, vbm1, cbv, vraz, vyn}
	End Function

	' Копировать: текущая марка под новым именем из Combo1 (Command1 с ccopy = 1 только вносит имя)
	Private Sub Command13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command13.Click
		Dim c, n As Short
		If cf < 1 Then Exit Sub
		c = cf
		n = Combo1.Items.Count
		ccopy = 1
		Command1_Click(Command1, New System.EventArgs())
		ccopy = 0
		If Combo1.Items.Count = n Then cf = c : Exit Sub
		kop(marka_m(), c, -1, cf, -1)
		uos(1, cf) = uos(1, c) : uos(2, cf) = uos(2, c)
		If Combo4.Items.Count >= c Then Combo4.Items.Add(VB6.GetItemString(Combo4, c - 1))
		Frame1.Text = "Марки фундаментов - " + Str(Combo1.Items.Count)
		Combo1.SelectedIndex = cf - 1
	End Sub

	' Удалить из списка: текущая марка, следующие сдвигаются на ее место
	Private Sub Command19_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command19.Click
		Dim c, n As Short
		If cf < 1 Or cf > Combo1.Items.Count Then Exit Sub
		n = Combo1.Items.Count
		For c = cf To n - 1
			kop(marka_m(), c + 1, -1, c, -1)
			uos(1, c) = uos(1, c + 1) : uos(2, c) = uos(2, c + 1)
		Next c
		For c = 1 To 5
			sx_(n, c) = 33000 : sy_(n, c) = 33000 : hc(n, c) = 33000
		Next c
		For c = 1 To 6
			pusto(n, c)
		Next c
		c = cf
		Combo1.Items.RemoveAt(c - 1)
		If Combo4.Items.Count >= c Then Combo4.Items.RemoveAt(c - 1)
		Frame1.Text = "Марки фундаментов - " + Str(Combo1.Items.Count)
		If Combo1.Items.Count = 0 Then
			cf = 0 : ckpl = 0 : ckp = 0 : ckb = 0 : cb = 0 : cksh = 0
			ris()
		Else
			Combo1.SelectedIndex = System.Math.Min(c, Combo1.Items.Count) - 1
		End If
	End Sub
End Class
