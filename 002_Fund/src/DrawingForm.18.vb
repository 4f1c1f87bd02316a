Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class aut
	Inherits System.Windows.Forms.Form

	Private Sub aut_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		IsInitializing = True
	End Sub

	' "Графика": настройка вывода в AutoCAD (окно acad при закрытии возвращает DWG Конструктор)
	Private Sub m_nastr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_nastr.Click
		Me.Enabled = False
		acad.Show()
	End Sub

	''' <summary>
	''' Writes the level in Text1(19) the way the drawings show it: sign and three decimals, "±0.000"
	''' for zero (Val reads the text back unchanged).
	''' </summary>
	Private Sub tex()
		Dim v As Single
		Dim s As String
		v = Val(Replace(Text1(19).Text, ",", "."))
		s = Replace(VB6.Format(System.Math.Abs(v), "0.000"), ",", ".")
		If v > 0 Then s = "+" & s
		If v < 0 Then s = "-" & s
		If v = 0 Then s = "±" & s
		Text1(19).Text = s
	End Sub

	''' <summary>
	''' New picture for Picture1 (img111 / Graf111) with the grid of cet mm at scale vsc; the origin
	''' is the lower left corner.
	''' </summary>
	Private Sub setka()
		Dim n, o, x, y, st As Single
		Dim pn As New Pen(Color.Gainsboro)
		o = Math.Max(Picture1.ClientRectangle.Width, 1)
		n = Math.Max(Picture1.ClientRectangle.Height, 1)
		img111 = New Bitmap(CInt(o), CInt(n))
		Graf111 = Graphics.FromImage(img111)
		Graf111.Clear(Color.White)
		st = cet * vsc
		If st >= 3 Then
			x = 0
			Do While x <= o
				Graf111.DrawLine(pn, x, 0.0!, x, n)
				x = x + st
			Loop
			y = n
			Do While y >= 0
				Graf111.DrawLine(pn, 0.0!, y, o, y)
				y = y - st
			Loop
		End If
		Picture1.Image = img111
	End Sub

	''' <summary>
	''' Plan of the current grade cf in Picture1: step outlines (k_1..k_4), pedestals (k5..k8) with
	''' the current one cp in red, bolts (bx, by) and stops (ox, oy) of each pedestal, and the
	''' section line cr/cr2. The plan is fitted into the picture.
	''' </summary>
	Private Sub ris()
		Dim n, o, x0, y0, xc, yc As Single
		Dim i, j As Short
		Dim pn As New Pen(Color.Black, 2)
		If cf < 1 Or cf > 100 Then vsc = 1 : setka() : Exit Sub
		n = Math.Max(Picture1.ClientRectangle.Height, 1)
		o = Math.Max(Picture1.ClientRectangle.Width, 1)
		If sx_(cf, 1) <= 0 Or sy_(cf, 1) <= 0 Or sx_(cf, 1) = 33000 Then vsc = 1 : setka() : Exit Sub
		If sx_(cf, 1) / (o - 20) > sy_(cf, 1) / (n - 20) Then
			vsc = (o - 20) / sx_(cf, 1)
		Else
			vsc = (n - 20) / sy_(cf, 1)
		End If
		setka()
		x0 = 10
		y0 = n - 10
		' ступени
		For i = 1 To ckpl
			If i = CShort(Fix(cpl / 10)) Then pn.Color = Color.Blue Else pn.Color = Color.Black
			Graf111.DrawRectangle(pn, x0 + k_1(cf, i) * vsc, y0 - k_4(cf, i) * vsc, (k_2(cf, i) - k_1(cf, i)) * vsc, (k_4(cf, i) - k_3(cf, i)) * vsc)
		Next i
		' подколонники, болты и упоры
		For j = 1 To ckp
			If j = cp Then pn.Color = Color.Red Else pn.Color = Color.Black
			Graf111.DrawRectangle(pn, x0 + k5(cf, j) * vsc, y0 - k8(cf, j) * vsc, (k6(cf, j) - k5(cf, j)) * vsc, (k8(cf, j) - k7(cf, j)) * vsc)
			xc = k5(cf, j) + px(cf, j) / 2
			yc = k7(cf, j) + py(cf, j) / 2
			For i = 1 To 48
				If bx(cf, j, i) = 33000 Then Exit For
				If j = cp And i = cb Then pn.Color = Color.Red Else pn.Color = Color.Blue
				Graf111.DrawEllipse(pn, x0 + (xc + bx(cf, j, i)) * vsc - 3, y0 - (yc + by(cf, j, i)) * vsc - 3, 6.0!, 6.0!)
			Next i
			For i = 1 To 2
				If Math.Abs(ox(cf, j, i)) = 33000 Then Continue For
				If j = cp And i = _hasExtraDimensions Then pn.Color = Color.Red Else pn.Color = Color.DarkCyan
				Graf111.DrawRectangle(pn, x0 + (xc + ox(cf, j, i)) * vsc - 3, y0 - (yc + oy(cf, j, i)) * vsc - 3, 6.0!, 6.0!)
				If oo(cf, j, i) <> 33000 Then Graf111.DrawRectangle(pn, x0 + (xc - ox(cf, j, i)) * vsc - 3, y0 - (yc - oy(cf, j, i)) * vsc - 3, 6.0!, 6.0!)
			Next i
		Next j
		' линия разреза
		pn.Color = Color.Green
		pn.Width = 1
		pn.DashStyle = Drawing2D.DashStyle.Dash
		If cr = 0 Then
			Graf111.DrawLine(pn, x0, y0 - (sy_(cf, 1) / 2 + cr2) * vsc, x0 + sx_(cf, 1) * vsc, y0 - (sy_(cf, 1) / 2 + cr2) * vsc)
		Else
			Graf111.DrawLine(pn, x0 + (sx_(cf, 1) / 2 + cr2) * vsc, y0, x0 + (sx_(cf, 1) / 2 + cr2) * vsc, y0 - sy_(cf, 1) * vsc)
		End If
		Picture1.Image = img111
		Picture1.Refresh()
	End Sub

	''' <summary>
	''' ipoi = the grade of Fund (1..kk) whose actual grade name sfm(,1), without a trailing "!",
	''' is the current entry cf of Combo1; -1 when there is none.
	''' </summary>
	Private Sub poiskm_2()
		Dim m As Short
		Dim k As String
		For m = 1 To kk
			k = sfm(m, 1)
			If VB.Right(k, 1) = "!" Then k = VB.Left(k, Len(k) - 1)
			If cf >= 1 And cf <= Combo1.Items.Count Then
				If k = VB6.GetItemString(Combo1, cf - 1) Then ipoi = m : Exit Sub
			End If
		Next m
		ipoi = -1
	End Sub

	' Подколонник: следующий по кругу (cp), его Px, Py, Dx, Dy, H в Text1(5,4,3,2,8)
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		If ckp = 0 Then Exit Sub
		cp = cp + 1
		If cp > ckp Then cp = 1
		Text1(5).Text = Str(px(cf, cp))
		Text1(4).Text = Str(py(cf, cp))
		Text1(3).Text = Str(dx(cf, cp))
		Text1(2).Text = Str(dy(cf, cp))
		Text1(8).Text = Str(h(cf, cp))
		' число болтов выбранного подколонника
		For cb = 1 To 48
			If bx(cf, cp, cb) = 33000 Then Exit For
		Next cb
		ckb = cb - 1
		cb = ckb
		ris()
	End Sub

	' Направление разреза: cr = 0 - разрез вдоль X, 1 - вдоль Y; запоминается в vraz(cf, 1)
	Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
		cr = System.Math.Abs(cr - 1)
		If cf >= 1 Then vraz(cf, 1) = cr
		If cr = 0 Then Command6.Text = " Направление X " Else Command6.Text = " Направление Y "
		ris()
	End Sub

	''' <summary>
	''' Step: the tens of cpl are the step (1..ckpl), the units the side (1 right, 2 down, 3 left,
	''' 4 up, see Command11). Shows hc and the step offset on that side in Text1(7)/Text1(6).
	''' Command11 sets vc3 = 555 to redraw the same step with its new side.
	''' </summary>
	Private Sub Command9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command9.Click
		Dim s, d As Short
		s = Fix(cpl / 10)
		d = cpl - s * 10
		If vc3 = 555 Then
			vc3 = 0
		Else
			s = s + 1
		End If
		If s > ckpl Or s < 1 Then s = 1
		cpl = s * 10 + d
		If cf < 1 Then Exit Sub
		Text1(7).Text = Str(hc(cf, s))
		If s = 1 Then
			Text1(6).Text = "0"
		Else
			Select Case d
				Case 1 : Text1(6).Text = Str(k_2(cf, s - 1) - k_2(cf, s))
				Case 2 : Text1(6).Text = Str(k_3(cf, s) - k_3(cf, s - 1))
				Case 3 : Text1(6).Text = Str(k_1(cf, s) - k_1(cf, s - 1))
				Case 4 : Text1(6).Text = Str(k_4(cf, s - 1) - k_4(cf, s))
			End Select
		End If
		ris()
	End Sub

	' Болт: следующий по кругу (cb) текущего подколонника, Bx, By, hб в Text1(9,10,11)
	Private Sub Command17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command17.Click
		If ckp = 0 Or ckb = 0 Then Exit Sub
		cb = cb + 1
		If cb > ckb Then cb = 1
		Text1(9).Text = Str(bx(cf, cp, cb))
		Text1(10).Text = Str(by(cf, cp, cb))
		Text1(11).Text = Str(hb(cf, cp, cb))
		ris()
	End Sub

	''' <summary>
	''' "Контроль": the first press checks the grades 1..Combo1.Items.Count (pedestals inside the
	''' footing, bolts and stops inside their pedestal) and shows the list in Text3, red when
	''' something is wrong; the next press goes back to the picture.
	''' </summary>
	Private Sub Command24_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command24.Click
		Dim m, j, i As Short
		Dim s, nm As String
		If Text3.Visible Then
			Text3.Visible = False
			Picture1.Visible = True
			Exit Sub
		End If
		s = ""
		For m = 1 To Combo1.Items.Count
			nm = VB6.GetItemString(Combo1, m - 1)
			For j = 1 To 6
				If px(m, j) = 33000 Then Exit For
				If k5(m, j) < 0 Or k7(m, j) < 0 Or k6(m, j) > sx_(m, 1) Or k8(m, j) > sy_(m, 1) Then s = s & nm & ": подколонник " & Str(j) & " выходит за подошву" & vbCrLf
				For i = 1 To 48
					If bx(m, j, i) = 33000 Then Exit For
					If System.Math.Abs(bx(m, j, i)) > px(m, j) / 2 Or System.Math.Abs(by(m, j, i)) > py(m, j) / 2 Then s = s & nm & ": болт " & Str(i) & " вне подколонника " & Str(j) & vbCrLf
				Next i
				For i = 1 To 2
					If System.Math.Abs(ox(m, j, i)) = 33000 Then Continue For
					If System.Math.Abs(ox(m, j, i)) > px(m, j) / 2 Or System.Math.Abs(oy(m, j, i)) > py(m, j) / 2 Then s = s & nm & ": упор " & Str(i) & " вне подколонника " & Str(j) & vbCrLf
				Next i
			Next j
		Next m
		If s = "" Then
			Text3.Text = "Ошибок не обнаружено."
			Text3.BackColor = Color.Lime
		Else
			Text3.Text = s
			Text3.BackColor = Color.Red
		End If
		Picture1.Visible = False
		Text3.Visible = True
	End Sub

	''' <summary>
	''' Before fm.lsp is built: the bar data and numbers of every grade (car1..car7) are cleared, so
	''' the numbering of this run starts again and equal bars found in earlier grades are this run's.
	''' </summary>
	Private Sub chistka()
		System.Array.Clear(car1, 0, car1.Length)
		System.Array.Clear(car2, 0, car2.Length)
		System.Array.Clear(car3, 0, car3.Length)
		System.Array.Clear(car4, 0, car4.Length)
		System.Array.Clear(car5, 0, car5.Length)
		System.Array.Clear(car6, 0, car6.Length)
		System.Array.Clear(car7, 0, car7.Length)
	End Sub
End Class
