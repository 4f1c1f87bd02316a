Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form

	' Кнопка "Текущий": подбор размеров подошвы текущей марки (комбинации).
	' Стороны перебираются с шагом из меню (EdwfrwMenuItem, мм) от Amin (f(,2)) и Bmin (f(,1)), не менее MIN
	' и не более MAX размера стороны (меню "Подошва"), по режиму _checkIndex
	' (f(,17)) и отношению сторон kmnu (f(,18)); для каждой пары проверяются давления под
	' подошвой по СП 22.13330: Pср <= R, Pmax <= 1.2R, Pугл <= 1.5R, отрыв не более f(,15)%.
	' Результат: f(,14) сторона А, f(,13) сторона В, f(,11) Gmax, f(,12) Gmin; при неудаче -30000.
	Private Sub Co6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RecalcButton.Click
		Dim s As Short
		Dim A, B, A0, B0, Amax, otn, R, N, Ma, Mb, pm, pa, pb, pmax, pmin, ea, eb As Single
		Dim na, nb, ia, ib As Short
		Dim bOk As Boolean
		Dim Abest, Bbest, pmaxb, pminb, pmb, pkrb, st As Single
		s = _selectedIndex
		If s <= 0 Or s > kk Then Exit Sub
		If Text1(1).Visible Then MsgBox("Закончите корректировку данных !", MsgBoxStyle.Information, "Сообщение") : Exit Sub
		sys9 = sys8
		krgru = s : kr1 = s : krkf = s
		sgrup = "" : sr11 = ""
		sloi_pod_podoshvoy(s)
		' разложение нагрузок текущей комбинации
		CalculateRazValues()
		_verticalForce = qpdsvn
		' коэффициенты надежности по нагрузке (P, M, T, полезная; по B - f(,127), f(,128))
		fkp = f(s, 85) : fkm = f(s, 86) : fkt = f(s, 87) : fkq = f(s, 88) : fkmb = f(s, 127) : fktb = f(s, 128)
		If fkp <= 0 Then fkp = 1
		If fkm <= 0 Then fkm = 1
		If fkt <= 0 Then fkt = 1
		If fkq <= 0 Then fkq = 1
		If fkmb <= 0 Then fkmb = 1
		If fktb <= 0 Then fktb = 1
		qh_tr = f(s, 3) : qy_tr = f(s, 4) : qh1_tr = f(s, 16)
		A0 = f(s, 2) : B0 = f(s, 1)
		If A0 < 0.3 Then A0 = 0.3
		If B0 < 0.3 Then B0 = 0.3
		If A0 < _minSideSize Then A0 = _minSideSize
		If B0 < _minSideSize Then B0 = _minSideSize
		If f(s, 89) = 1 Then B0 = A0
		Amax = _maxSideSize
		If Amax <= 0 Then Amax = 9.9
		otn = kmnu_otn(CShort(f(s, 18)))
		_checkIndex = f(s, 17)
		st = Val(EdwfrwMenuItem.Text) / 1000
		na = Int((Amax - A0) / st + 0.0001) : nb = Int((Amax - B0) / st + 0.0001)
		If na < 0 Then na = 0
		If nb < 0 Then nb = 0
		If _checkIndex = 1 Then na = 0 : nb = 0
		If _checkIndex = 2 Then na = 0
		If _checkIndex = 3 Then nb = 0
		Abest = 0 : Bbest = 0
		For ia = 0 To na
			For ib = 0 To nb
				A = A0 + ia * st : B = B0 + ib * st
				If f(s, 89) = 1 And ia <> ib Then GoTo nxt
				If otn > 0 And (A / B > otn + 0.0001 Or B / A > otn + 0.0001) Then GoTo nxt
				' из найденных - наименьшая площадь
				If Abest > 0 And A * B >= Abest * Bbest - 0.0001 Then GoTo nxt
				qa_dop = A : qb_dop = B : qa_tr = B : qb_tr = A
				fndop = 0 : fmadop = 0 : fmbdop = 0
				If f(s, 49) = 1 Then polez_na()
				R = Rgrunta(s, Math.Min(A, B))
				N = (_verticalForce + fndop) + (qy_tr * qh1_tr + Val(LoadMenuItem.Text)) * A * B
				Ma = Math.Abs(_moment1 + fmadop) + Math.Abs(_horizontalForce1) * qh_tr
				Mb = Math.Abs(_moment2 + fmbdop) + Math.Abs(_horizontalForce2) * qh_tr
				If N <= 0 Then GoTo nxt
				ea = Ma / N : eb = Mb / N
				pm = N / (A * B)
				pa = pm * 6 * ea / A : pb = pm * 6 * eb / B
				pmax = pm + pa + pb : pmin = pm - pa - pb
				bOk = (pm <= R + 0.0001) And (pm + Math.Max(pa, pb) <= 1.2 * R + 0.0001) And (pmax <= 1.5 * R + 0.0001)
				' отрыв: доля подошвы без контакта не более f(,15)%
				If pmin < 0 Then
					If f(s, 15) <= 0 Then
						bOk = False
					Else
						If pmax / (pmax - pmin) < 1 - f(s, 15) / 100 Then bOk = False
					End If
				End If
				' подбетонка: проверка напряжений под ней
				If bOk And f(s, 82) > 0 Then
					kotv_trans = 0
					podbetonka()
					If kotv_trans <> 0 Then bOk = False
				End If
				If bOk Then Abest = A : Bbest = B : pmaxb = pmax : pminb = pmin : pmb = pm : pkrb = pm + Math.Max(pa, pb)
nxt:
			Next ib
		Next ia
		If Abest = 0 Then
			f(s, 11) = -30000 : f(s, 12) = -30000 : f(s, 13) = -30000 : f(s, 14) = -30000
			If kprint = 0 Then MsgBox("Для марки " & sname(s) & " не удалось подобрать размеры подошвы !", MsgBoxStyle.Exclamation, "Расчет")
			If MenuItem09.Checked Then sr11 = sr11 & "Для марки " & sname(s) & " размеры подошвы не подобраны (сторона до " & Format(Amax, "0.0##") & "м)." & vbNewLine
		Else
			f(s, 14) = Abest : f(s, 13) = Bbest : f(s, 11) = pmaxb : f(s, 12) = pminb
			If f(s, 36) = 0 Then f(s, 10) = Rgrunta(s, Math.Min(Abest, Bbest))
			R = f(s, 10)
			qa_tr = Bbest : qb_tr = Abest : qa_dop = Abest : qb_dop = Bbest
			fqa = Bbest : fqb = Abest : fqn = (_verticalForce + fndop) + (qy_tr * qh1_tr + Val(LoadMenuItem.Text)) * Abest * Bbest
			' по стороне fqa (B) - Mb и Tb, по стороне fqb (A) - Ma и Ta, как в seism
			fqam = Math.Abs(_moment2 + fmbdop) + Math.Abs(_horizontalForce2) * qh_tr
			fqbm = Math.Abs(_moment1 + fmadop) + Math.Abs(_horizontalForce1) * qh_tr
			fqamq = Math.Abs(_horizontalForce2) : fqbmq = Math.Abs(_horizontalForce1) : fqhh = qh1_tr : qh1rg = qh1_tr
			qga1r = fqn / Abest / Bbest + 6 * fqam / Abest / Bbest / Bbest
			qgb1r = fqn / Abest / Bbest + 6 * fqbm / Abest / Abest / Bbest
			If MenuItem09.Checked Then
				sr11 = sr11 & "{ Подбор размеров подошвы марки " & sname(s) & " по давлениям под подошвой (СП 22.13330) }" & vbNewLine & vbNewLine
				sr11 = sr11 & "Размеры подошвы A = " & Format(Abest, "0.0##") & "м, B = " & Format(Bbest, "0.0##") & "м" & vbNewLine
				sr11 = sr11 & "Полная вертикальная сила N = " & Format(fqn, "0.0##") & "т; моменты в уровне подошвы Ma = " & Format(fqbm, "0.0##") & "тм, Mb = " & Format(fqam, "0.0##") & "тм" & vbNewLine
				sr11 = sr11 & "Расчетное сопротивление грунта основания R = " & Format(R, "0.0##") & "т/м2" & sRgrunta & vbNewLine
				sr11 = sr11 & "Среднее давление Pср = " & Format(pmb, "0.0##") & "т/м2 <= R" & vbNewLine
				sr11 = sr11 & "Краевое давление Pкр = " & Format(pkrb, "0.0##") & "т/м2 <= 1.2R = " & Format(1.2 * R, "0.0##") & "т/м2" & vbNewLine
				sr11 = sr11 & "Угловое давление Pугл = " & Format(pmaxb, "0.0##") & "т/м2 <= 1.5R = " & Format(1.5 * R, "0.0##") & "т/м2" & vbNewLine
				sr11 = sr11 & "Минимальное давление Pmin = " & Format(pminb, "0.0##") & "т/м2" & vbNewLine & vbNewLine
			End If
			' проверка несущей способности основания (сейсмика - особое сочетание, или для всех марок по меню)
			nkir55 = 0
			If f(s, 35) = 1 Or m_nesush.Checked Then seism()
			' "Проверка основания" таблицы использования: наибольшее из Pср/R, Pкр/1.2R, Pугл/1.5R и проверок seism
			nkir = Math.Max(Math.Max(pmb / R, pkrb / 1.2 / R), Math.Max(pmaxb / 1.5 / R, nkir55))
			igemp(s, 1) = 0
			On Error Resume Next
			CalculateFoundationCost()
			On Error GoTo 0
		End If
		If kprint = 0 Then pocaz()
	End Sub

	' Слои под подошвой (таблица GridPictureB, "заполняется автоматически"): слои скважины марки skv(s)
	' (lskv: строка набора грунтов skvaj.DetailGrid1 и мощность, мм, от устья) ниже подошвы с подбетонкой.
	' Колонки: 0 грунт, 1 мощность под подошвой, м, 2-4 YII фII cII, 5-8 тип YI фI cI, 9-14 Rc,n ... IL.
	Private Sub sloi_pod_podoshvoy(ByVal s As Short)
		Dim n, j, k, i As Short
		Dim z, h As Single
		Dim kol() As Short = {1, 0, 4, 5, 6, 9, 10, 11, 12, 14, 15, 16, 17, 18, 19}
		GridPictureB.Rows = 2
		For n = 1 To skvaj.BoreholeGrid.Rows - 2
			skvaj.BoreholeGrid.Row = n : skvaj.BoreholeGrid.Col = 0
			If skvaj.BoreholeGrid.Text = skv(s) And skv(s) <> "" Then Exit For
		Next n
		If n > skvaj.BoreholeGrid.Rows - 2 Then Exit Sub
		' глубина подошвы от устья: устье - (отметка нуля + верх фундамента - H - подбетонка)
		skvaj.BoreholeGrid.Col = 1
		z = Val(skvaj.BoreholeGrid.Text) - Val(skvaj.Text1.Text) - f(s, 38) + f(s, 3) + f(s, 82)
		k = n : n = 0
		For j = 1 To lskv(k, 1)
			h = lskv(k, 31 + j) / 1000
			If h > z Then
				n = n + 1 : GridPictureB.Rows = n + 2 : GridPictureB.Row = n
				skvaj.DetailGrid1.Row = lskv(k, 1 + j)
				For i = 0 To 14
					skvaj.DetailGrid1.Col = kol(i) : GridPictureB.Col = i : GridPictureB.Text = skvaj.DetailGrid1.Text
				Next i
				GridPictureB.Col = 1 : GridPictureB.Text = Format(h - Math.Max(z, 0), "0.0##")
			End If
			z = z - h
		Next j
	End Sub

	' R грунта: задано (f(,10)) или по скважине - формула 5.7 СП 22.13330 по слою под подошвой
	' (таблица GridPictureB: кол.2 - YII, т/м3, кол.3 - угол трения фII, кол.4 - сцепление cII, т/м2,
	' кол.5 - тип грунта 1-7 по таблице 5.4). b - меньшая сторона подошвы; YII' - засыпка (f(,39));
	' k = 1 (Option2, испытания) или 1.1 (Option3, по таблицам); Yc2 = 1 для гибкой схемы (f(,48)),
	' иначе по L/H (f(,41)/f(,42)); подвал (f(,47)): d1 = hs + hcf*Ycf/YII' (5.8), db = d - hs - hcf
	' не более 2 м, 0 при ширине подвала (f(,43)) более 20 м. Коэффициенты - в sRgrunta для отчета.
	Private sRgrunta As String
	Private Function Rgrunta(ByVal s As Short, ByVal b As Single) As Single
		Dim fi, c, g, gb, mg, mq, mc, d, kz, d1, db, k, gc1, gc2 As Single
		Dim tip As Short
		' таблица 5.4: Yc1; Yc2 при L/H >= 4; Yc2 при L/H <= 1.5
		Dim t54(,) As Single = {{1.4, 1.2, 1.4}, {1.3, 1.1, 1.3}, {1.25, 1, 1.2}, {1.1, 1, 1.2}, {1.25, 1, 1.1}, {1.2, 1, 1.1}, {1.1, 1, 1}}
		sRgrunta = ""
		If f(s, 36) = 1 Or GridPictureB.Rows < 3 Then Rgrunta = f(s, 10) : Exit Function
		GridPictureB.Row = 1
		GridPictureB.Col = 2 : gb = Val(GridPictureB.Text)
		GridPictureB.Col = 3 : fi = Val(GridPictureB.Text) * Math.PI / 180
		GridPictureB.Col = 4 : c = Val(GridPictureB.Text)
		GridPictureB.Col = 5 : tip = Val(GridPictureB.Text)
		g = f(s, 39) : d = f(s, 16)
		If f(s, 47) = 1 Then
			d1 = f(s, 44) + f(s, 45) * f(s, 46) / g
			db = d - f(s, 44) - f(s, 45)
			If db > 2 Then db = 2
			If f(s, 43) > 20 Then db = 0
		Else
			d1 = d : db = 0
		End If
		If Option2.Checked Then k = 1 Else k = 1.1
		gc1 = 1 : gc2 = 1
		If tip >= 1 And tip <= 7 Then
			gc1 = t54(tip - 1, 0)
			If f(s, 48) = 1 Then
				gc2 = 1
			ElseIf f(s, 42) <= 0 Or f(s, 41) >= 4 * f(s, 42) Then
				gc2 = t54(tip - 1, 1)
			ElseIf f(s, 41) <= 1.5 * f(s, 42) Then
				gc2 = t54(tip - 1, 2)
			Else
				gc2 = t54(tip - 1, 2) + (t54(tip - 1, 1) - t54(tip - 1, 2)) * (f(s, 41) / f(s, 42) - 1.5) / 2.5
			End If
		End If
		If fi <= 0 Then
			mg = 0 : mq = 1 : mc = 3.14
		Else
			mg = 0.25 * Math.PI / (1 / Math.Tan(fi) + fi - Math.PI / 2)
			mq = 1 + Math.PI / (1 / Math.Tan(fi) + fi - Math.PI / 2)
			mc = Math.PI / Math.Tan(fi) / (1 / Math.Tan(fi) + fi - Math.PI / 2)
		End If
		If b < 10 Then kz = 1 Else kz = 8 / b + 0.2
		Rgrunta = gc1 * gc2 / k * (mg * kz * b * gb + mq * d1 * g + (mq - 1) * db * g + mc * c)
		sRgrunta = " (ф.5.7: Yc1 = " & Format(gc1, "0.0##") & ", Yc2 = " & Format(gc2, "0.0##") & ", k = " & Format(k, "0.0#") & ", b = " & Format(b, "0.0##") & "м, d1 = " & Format(d1, "0.0##") & "м, db = " & Format(db, "0.0##") & "м)"
		If Rgrunta <= 0 Then Rgrunta = f(s, 10)
	End Function

	' Перерисовка картинки текущей марки по режиму iris (1 план, 2 А-А, 3 B-B, 4 подколонник)
	' и отчет по ступеням и подколоннику (ReportStage = 3).
	Private Sub vnp33_Click()
		If _selectedIndex <= 0 Then Exit Sub
		If f(_selectedIndex, 13) <= -30000 Then Exit Sub
		_rowIndex = _selectedIndex
		SavedRow = _selectedIndex
		BaseWidth = f(_selectedIndex, 14)
		FoundationWidth = f(_selectedIndex, 13)
		' ступени заданной плиты (f(,30)=2) - строки GridFive марки (sgem, мм), как их пишет lkjdie_Click
		Dim g(7) As Single, k As Short
		If f(_selectedIndex, 30) = 2 Then
			For k = 1 To 7 : g(k) = Val(sgem(_selectedIndex, k)) / 1000 : Next k
		End If
		_layerHeight1 = g(1) : _layerHeight2 = g(2) : OffsetA1 = g(3) : OffsetB1 = g(4) : _layerHeight3 = g(5) : OffsetA2 = g(6) : OffsetB2 = g(7)
		Graff.Clear(DrawPanel.BackColor)
		' pod_plan/DrawPodFill начинают с podpod1 (возврат сохраненных podpod размеров подколонника)
		If iris < 4 Then PedestalIndex = SavedRow : podpod()
		Select Case iris
			Case 1
				' план подошвы B x A в масштабе окна (поля - как в разрезе otch7)
				dmas = Math.Min((DrawPanel.ClientRectangle.Width - VB6.TwipsToPixelsX(525)) / BaseWidth, (DrawPanel.ClientRectangle.Height - VB6.TwipsToPixelsY(625)) / FoundationWidth)
				LinePen.Color = Color.Black : LinePen.DashStyle = Drawing2D.DashStyle.Solid
				Graff.DrawRectangle(LinePen, 0, 0, CInt(BaseWidth * dmas), CInt(FoundationWidth * dmas))
				DrawLayers2And3()
				pod_plan()
				risprod()
			Case 2, 3
				' разрез: масштаб, ступени и подколонник (otch7)
				LinePen.DashStyle = Drawing2D.DashStyle.Solid
				otch7()
			Case 4
				raschog_Click()
		End Select
		If iris < 4 Then PedestalIndex = SavedRow : podpod1()
		DrawPanel.Image = imgf.Clone
		' картинка - в рамке "Схема" (P1), которую ToggleTablePanel при закрытии таблицы скважин скрыл
		If iris > 0 Then DrawPanel.Visible = True
		If ReportStage = 3 Then
			' отчет по ступеням и подколоннику (raschog_Click при iris = 4) всех марок
			Dim i, isel, irs As Short
			Dim bo As Boolean = MenuItem09.Checked
			isel = _selectedIndex
			irs = iris
			_reportText = ""
			' строки армирования (As, стержни) пишутся при отчете (MenuItem09)
			MenuItem09.Checked = True
			For i = 1 To kk
				If i = 1 Or sname(i) <> sname(i - 1) Then
					_reportText = _reportText & "{ Марка " & sname(i) & " }" & vbCrLf
					_rowIndex = i
					otch1()
					iris = 4 : PedestalIndex = i
					raschog_Click()
					iris = irs
				End If
			Next i
			_selectedIndex = isel
			MenuItem09.Checked = bo
			ReportStage = 0
			Form33.Show()
			Form33.R1.Text = _reportText
		End If
	End Sub

	' "Вывод на печать \ Коэффициенты использования": таблица P2 в отчет.
	Private Sub vnp5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ResultsListMenuItem.Click
		If kk <= 0 Then MsgBox("Нет марок фундаментов !", MsgBoxStyle.Information, "Сообщение") : Exit Sub
		sys9 = sys8
		P2_Click(P2Picture, New System.EventArgs())
		' таблица скрыта повторным нажатием - отчет не открывается
		If Not FlexGrid2.Visible Then Exit Sub
		Dim i As Short
		Dim s As String = "Коэффициенты использования марки " & sname(_selectedIndex) & vbNewLine & vbNewLine
		For i = 1 To FlexGrid2.Rows - 1
			FlexGrid2.Row = i
			FlexGrid2.Col = 0 : If FlexGrid2.Text <> "" Then s = s & FlexGrid2.Text & " - "
			FlexGrid2.Col = 1 : If FlexGrid2.Text <> "" Then s = s & FlexGrid2.Text & vbNewLine
		Next i
		Form33.Show()
		Form33.R1.Text = s
	End Sub

	' "Новый": очистка проекта.
	Private Sub nfi_Click()
		Dim i, j As Short
		If kk > 0 Then
			i = MsgBox("Cохранить данные ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, "Новый проект")
			If i = 2 Then Exit Sub
			If i = 6 Then _nfi1_3_Click(ExportMenuItem, New System.EventArgs())
		End If
		For i = 1 To kk
			For j = 0 To UBound(f, 2) : f(i, j) = 0 : Next j
			For j = 0 To UBound(sfm, 2) : sfm(i, j) = "" : Next j
			sname(i) = ""
			skv(i) = ""
		Next i
		' Геология (набор грунтов, скважины) и таблицы плана - пустые, как их оставляет открытие проекта без них.
		For i = 1 To skvaj.BoreholeGrid.Rows - 1
			For j = 1 To 61 : lskv(i, j) = 0 : Next j
			For j = 1 To 151 : nskv(i, j) = 0 : Next j
		Next i
		For Each g As AxMSFlexGridLib.AxMSFlexGrid In {skvaj.DetailGrid1, skvaj.BoreholeGrid, skvaj.BoreholeSummaryGrid, sh_bt.MS1, AxesForm.MS1, WellsForm.WellGrid, sh_f.FoundationGrid, sh_obj.ObjectsGrid}
			g.Rows = 1 : g.Rows = 2
		Next g
		kk = 0
		_selectedIndex = 0
		_scrollIndex = 1
		SaveFilePath = ""
		Me.Text = "ZENMETRO - фундамент ( )"
		MarkScrollBar.Minimum = 0
		MarkScrollBar.Maximum = 16
		DrawPanel.Visible = False
		pocaz()
	End Sub

	' Большая информационная таблица марок (форма table).
	Private Sub bt2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SecondPanelButton.Click
		Dim i, j As Short
		If kk <= 0 Then MsgBox("Нет марок фундаментов !", MsgBoxStyle.Information, "Сообщение") : Exit Sub
		table.FirstGrid.Rows.Clear()
		table.FirstGrid.ColumnCount = FlexGrid.Cols
		pocaz()
		FlexGrid.Row = 0
		For j = 0 To FlexGrid.Cols - 1
			FlexGrid.Col = j
			table.FirstGrid.Columns(j).HeaderText = FlexGrid.Text
		Next j
		For i = 1 To kk
			table.FirstGrid.Rows.Add()
			FlexGrid.Row = i
			For j = 0 To FlexGrid.Cols - 1
				FlexGrid.Col = j
				table.FirstGrid.Rows(i - 1).Cells(j).Value = FlexGrid.Text
			Next j
		Next i
		table.Show()
	End Sub

	' "Внести данные последнего расчета": геометрия плиты из последнего расчета в GridFive, мм
	' (строки 1, 2, 5 - высоты ступеней, как их суммирует Fund.4: h1, h2, вылеты A1, B1, h3, A2, B2),
	' плита становится заданной (f(,30)=2).
	Private Sub lkjdie_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ActionButtons.Click
		If ActionButtons.GetIndex(eventSender) <> 0 Then Exit Sub
		If _selectedIndex <= 0 Then Exit Sub
		If f(_selectedIndex, 13) <= -30000 Then MsgBox("Выполните расчет марки !", MsgBoxStyle.Information, "Сообщение") : Exit Sub
		Dim v() As Single = {_layerHeight1, _layerHeight2, OffsetA1, OffsetB1, _layerHeight3, OffsetA2, OffsetB2}
		Dim i As Short
		GridFive.Col = 1
		For i = 1 To 7
			GridFive.Row = i
			GridFive.Text = Format(v(i - 1) * 1000, "0")
		Next i
		gvgvu_Click(ConfirmButton, New System.EventArgs())
		f(_selectedIndex, 30) = 2
	End Sub

	' Кнопка "3D": модель марки; при выгрузке в Revit (i_rev=1) геометрия марки i_trans3
	' дописывается в файл s_rev (мм, координаты от центра подошвы).
	Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
		Dim j As Short
		Dim A, B, h1, hp As Single
		If i_rev = 1 Then
			j = i_trans3
			A = f(j, 14) * 1000 : B = f(j, 13) * 1000
			If A <= 0 Then A = f(j, 2) * 1000 : B = f(j, 1) * 1000
			h1 = f(j, 57) : hp = f(j, 3) * 1000 - h1
			FileOpen(1, s_rev, OpenMode.Append)
			WriteLine(1, "-1")
			If f(j, 82) > 0 Then WriteLine(1, "podg", 1, Format(-A / 2 - f(j, 84), "0"), Format(-B / 2 - f(j, 84), "0"), Format(-f(j, 82) * 1000, "0"), Format(A + 2 * f(j, 84), "0"), Format(B + 2 * f(j, 84), "0"), Format(f(j, 82) * 1000, "0"))
			If f(j, 89) = 1 Then
				WriteLine(1, "pl1", 100, 0, 0, 0, Format(A, "0"), "-", Format(h1, "0"))
			Else
				WriteLine(1, "pl1", 1, Format(-A / 2, "0"), Format(-B / 2, "0"), 0, Format(A, "0"), Format(B, "0"), Format(h1, "0"))
			End If
			If hp > 0 Then WriteLine(1, "podk", 1, Format(-f(j, 19) / 2 + f(j, 21), "0"), Format(-f(j, 20) / 2 + f(j, 22), "0"), Format(h1, "0"), Format(f(j, 19), "0"), Format(f(j, 20), "0"), Format(hp, "0"))
			FileClose(1)
			i_rev = 0
		Else
			If _selectedIndex <= 0 Then Exit Sub
			i_trans3 = _selectedIndex
			d3mod.Show()
		End If
	End Sub

	' Отрисовка армирования подколонника (конструктор DWG, форма aut).
	Private Sub risog()
		Dim o As Object = aut
		o.risog()
	End Sub

	' Установка надстройки MelvoNor для Revit: .addin в папку Addins выбранной версии.
	Private Sub plaginrevit()
		Dim sv, sp As String
		sv = InputBox("Версия Revit (например 2019) :", "Установка плагина для Revit", "2019")
		If sv = "" Then Exit Sub
		sp = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Autodesk\Revit\Addins\" & sv & "\"
		On Error GoTo 1
		If Dir(sp, FileAttribute.Directory) = "" Then MkDir(sp)
		FileOpen(1, sp & "MelvoNor.addin", OpenMode.Output)
		PrintLine(1, "<?xml version=""1.0"" encoding=""utf-8""?>")
		PrintLine(1, "<RevitAddIns>")
		PrintLine(1, "  <AddIn Type=""Command"">")
		PrintLine(1, "    <Assembly>" & sdir_ & "MelvoNor.dll</Assembly>")
		PrintLine(1, "    <AddInId>6f0c5e4a-2b7d-4c7e-9d51-3a8e1f2b6c10</AddInId>")
		PrintLine(1, "    <FullClassName>MelvoNor.NextSampleCommand</FullClassName>")
		PrintLine(1, "    <Text>ZENMETRO</Text>")
		PrintLine(1, "    <VendorId>ZENMETRO</VendorId>")
		PrintLine(1, "  </AddIn>")
		PrintLine(1, "</RevitAddIns>")
		FileClose(1)
		MsgBox("Плагин установлен: " & sp & "MelvoNor.addin", MsgBoxStyle.Information, "Плагин для Revit")
		Exit Sub
1:
		FileClose(1)
		MsgBox("Не удалось установить плагин: " & Err.Description, MsgBoxStyle.Critical, "Плагин для Revit")
	End Sub

	' Фундамент оборудования (тип 12): окно нагрузок оборудования Fom.
	Private Sub fom1()
		Me.Enabled = False
		Fom.Show()
	End Sub

	' Нагрузки на уступы: текущая марка передается в форму polez.
	Private Sub conver()
		polez.Text = "Нагрузки на уступы - " & snamer1
		b_polez_red = False
	End Sub

	' Размеры уступов для отчета: стороны подошвы марки и дополнительные нагрузки.
	Private Sub ustup()
		krgru = _selectedIndex
		polez_na()
	End Sub

	' Передача строки запроса Text8 модулю НДМ (окно "Zenmetro_fd_xxx", дочернее "123").
	Private Sub pr_hwd1()
		Dim hwnd0, hWnd As Integer
		Dim dret As Integer
		hwnd0 = FindWindow(vbNullString, "Zenmetro_fd_xxx")
		If hwnd0 <> 0 Then hWnd = FindWindowEx(hwnd0, 0, vbNullString, "123")
		If hwnd0 = 0 Or hWnd = 0 Then
			_zenmetroFdEnabled = 0
			MsgBox("Не удалось подключить модуль расчета по НДМ.", MsgBoxStyle.Critical, "Сообщение")
			Exit Sub
		End If
		dret = SendMessageSTRING(hWnd, 12, Len(Text8.Text), Text8.Text)
	End Sub

	' Вывод таблицы нагрузок в AutoCAD: скрипт AutoLISP fm.lsp (таблица марок и нагрузок).
	Private Sub Command17_17()
		Dim i As Short
		Dim y As Single
		If kk <= 0 Then MsgBox("Нет марок фундаментов !", MsgBoxStyle.Information, "Сообщение") : Exit Sub
		FileOpen(1, stempdir_ & "fm.lsp", OpenMode.Output)
		PrintLine(1, "(setvar ""cmdecho"" 0)")
		y = 0
		PrintLine(1, "(command ""_text"" ""0,0"" ""250"" ""0"" ""Марка   P,т   Ma,тм   Mb,тм   Ta,т   Tb,т"")")
		For i = 1 To kk
			y = y - 400
			PrintLine(1, "(command ""_text"" ""0," & Format(y, "0") & """ ""250"" ""0"" """ & sname(i) & "   " & Format(f(i, 5), "0.0##") & "   " & Format(f(i, 6), "0.0##") & "   " & Format(f(i, 7), "0.0##") & "   " & Format(f(i, 8), "0.0##") & "   " & Format(f(i, 9), "0.0##") & """)")
		Next i
		FileClose(1)
		On Error Resume Next
		FileCopy(stempdir_ & "fm.lsp", stempdir_common & "fm.lsp")
		MsgBox("Таблица нагрузок записана в " & stempdir_common & "fm.lsp (загрузите в AutoCAD командой APPLOAD).", MsgBoxStyle.Information, "AutoCAD")
	End Sub

	' Анкеровка продольной арматуры подколонника (грань А / В), СП 63.13330 п.10.3.24:
	' l0 = Rs*As/(Rbond*us), не менее 15d и 200 мм.
	Private Sub ankerpodk_a()
		If iris = 4 And MenuItem09.Checked Then _reportText &= "Длина анкеровки продольной арматуры (грань А) l0 = " & Format(ankerovka(qrdna), "0") & "мм" & vbCrLf
	End Sub

	Private Sub ankerpodk_b()
		If iris = 4 And MenuItem09.Checked Then _reportText &= "Длина анкеровки продольной арматуры (грань B) l0 = " & Format(ankerovka(qrdnb), "0") & "мм" & vbCrLf
	End Sub

	Private Function ankerovka(ByVal dmm As Single) As Single
		Dim rbond, l0 As Single
		rbond = 2.5 * f(PedestalIndex, 131)
		If rbond <= 0 Then ankerovka = 0 : Exit Function
		' Rs (кг/см2 -> т/м2) * d / 4 / Rbond
		l0 = Val(IeuMenuItem.Text) * 10 * (dmm / 1000) / 4 / rbond * 1000
		If l0 < 15 * dmm Then l0 = 15 * dmm
		If l0 < 200 Then l0 = 200
		ankerovka = l0
	End Function

	' Растянутое сечение без момента: требуемая площадь арматуры As = N/Rs (см2).
	Private Sub jjjfff()
		If Val(IeuMenuItem.Text) <= 0 Then nfs1_ = 0 : Exit Sub
		nfs1_ = Math.Abs(qpdn1_trans) * 1000 / Val(IeuMenuItem.Text)
	End Sub

	' Сжатая арматура, если Am >= Ar: As' = (Am - Ar)*Rb*b*h0^2/(Rsc*(h0-a')).
	Private Sub pop()
		If AreaOfSteel < ReinforcementRatio Or Val(IeuMenuItemOne.Text) <= 0 Then Exit Sub
		nfs1_ = (AreaOfSteel - ReinforcementRatio) * f(PedestalIndex, 130) * f(PedestalIndex, 20) / 1000 * _effectiveDepth * _effectiveDepth / (Val(IeuMenuItemOne.Text) * 10 * (_effectiveDepth - Val(ZsavoMenuItem.Text) / 1000)) * 10000
	End Sub

	' Сетки косвенного армирования под опорной плитой (для отчета - марка i_trans).
	Private Sub pr_sot()
		If Val(Text17(1).Text) <= 0 Then Exit Sub
		_reportText &= "Косвенное армирование сетками с шагом " & Text17(1).Text & "мм под опорной плитой " & Format(f(i_trans, 23), "0") & "x" & Format(f(i_trans, 24), "0") & "мм" & vbCrLf
	End Sub

	' Вес арматуры марки для стоимости (т): плита - сетки с шагом f(,61) в двух направлениях,
	' подколонник - продольная арматура по процентам f(,62).
	Private Sub parmpod()
		Dim A, B, H, st, hp As Single
		A = f(krgru, 14) : B = f(krgru, 13) : H = f(krgru, 3)
		st = f(krgru, 61) / 1000
		If st <= 0 Or A <= 0 Then Exit Sub
		' стержни d12 (0.888 кг/м) в два слоя
		dsro_trans = ((Int(A / st) + 1) * B + (Int(B / st) + 1) * A) * 2 * 0.888 / 1000
		hp = H - f(krgru, 57) / 1000
		If hp > 0 Then dsro_trans = dsro_trans + f(krgru, 19) / 1000 * f(krgru, 20) / 1000 * hp * f(krgru, 62) / 100 * 7.85
	End Sub

	' Метод эффективной площади для двухосного эксцентриситета с отрывом: qs1_tr - множитель
	' краевого давления, qg1_tr - среднего; -1/-2 - эксцентриситет за пределами стороны a/b,
	' -3 - площадь контакта меньше половины.
	Private Sub rabinovich()
		Dim ae, be As Single
		If qa_tr <= 0 Or qb_tr <= 0 Then qg1_tr = -3 : Exit Sub
		If 2 * Math.Abs(qe0x) >= qa_tr Then qg1_tr = -1 : Exit Sub
		If 2 * Math.Abs(qe0y) >= qb_tr Then qg1_tr = -2 : Exit Sub
		ae = qa_tr - 2 * Math.Abs(qe0x) : be = qb_tr - 2 * Math.Abs(qe0y)
		If ae * be < 0.5 * qa_tr * qb_tr Then qg1_tr = -3 : Exit Sub
		qg1_tr = qa_tr * qb_tr / (ae * be)
		qs1_tr = 2 * qg1_tr
	End Sub

	' Цвет строк таблиц уступов (MS4/MS5) в отчете.
	Private Sub ms_color_ms4_5()
		Dim i, j As Short
		For i = 1 To GridFour.Rows - 1
			GridFour.Row = i
			For j = 0 To GridFour.Cols - 1
				GridFour.Col = j
				GridFour.CellBackColor = Color.White
			Next j
		Next i
	End Sub
End Class
