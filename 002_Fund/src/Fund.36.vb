Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form

	' Показ таблицы марок (MS1) и картинки текущей марки.
	' Строка i таблицы = марка i (f(i, ..)), строка 0 - заголовок.
	Private Sub pocaz()
		Dim i, j As Short
		Dim zag() As String = {"N", "Марка", "Bmin,м", "Amin,м", "H,м", "d,м", "P,т", "Ma,тм", "Mb,тм", "Ta,т", "Tb,т", "R,т/м2", "Gmax,т/м2", "Gmin,т/м2", "A,м", "B,м"}
		Dim ik() As Short = {0, 0, 1, 2, 3, 16, 5, 6, 7, 8, 9, 10, 11, 12, 14, 13}
		' нормативные значения нагрузок (Button6): P, M, T делятся на коэффициенты kpr (P/M/T/Полез.)
		Dim kn() As Single = {1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1}
		If b_norm_vid Then
			Dim kp() As String = Split(Split(KprMenuItem.Text, " ")(0), "/")
			kn(6) = Val(kp(0)) : kn(7) = Val(kp(1)) : kn(8) = kn(7) : kn(9) = Val(kp(2)) : kn(10) = kn(9)
		End If
		FlexGrid.Cols = 16
		If kk + 1 < 2 Then FlexGrid.Rows = 2 Else FlexGrid.Rows = kk + 1
		FlexGrid.Row = 0
		For j = 0 To 15
			FlexGrid.Col = j
			FlexGrid.Text = zag(j) & If(b_norm_vid And j >= 6 And j <= 10, " норм.", "")
		Next j
		If kk = 0 Then
			FlexGrid.Row = 1
			For j = 0 To 15
				FlexGrid.Col = j
				FlexGrid.Text = ""
			Next j
		End If
		For i = 1 To kk
			FlexGrid.Row = i
			For j = 0 To 15
				FlexGrid.Col = j
				Select Case j
					Case 0
						FlexGrid.Text = CStr(i)
					Case 1
						' * - марка заблокирована (f(,122)=1)
						If f(i, 122) = 1 Then FlexGrid.Text = "*" & sname(i) Else FlexGrid.Text = sname(i)
					Case 11
						If f(i, 36) = 0 Then FlexGrid.Text = "скв." & skv(i) Else FlexGrid.Text = Format(f(i, 10), "0.0##")
					Case 12 To 15
						' -30000 и меньше - размеры не подобраны (нужен пересчет)
						If f(i, 13) <= -30000 Then FlexGrid.Text = "-" Else FlexGrid.Text = Format(f(i, ik(j)), "0.0##")
					Case 6 To 10
						FlexGrid.Text = Format(f(i, ik(j)) / kn(j), "0.0##")
					Case Else
						FlexGrid.Text = Format(f(i, ik(j)), "0.0##")
				End Select
				If i = _selectedIndex Then
					FlexGrid.CellBackColor = Color.FromArgb(255, 255, 128)
				Else
					If f(i, 13) <= -30000 Then FlexGrid.CellBackColor = Color.FromArgb(255, 192, 192) Else FlexGrid.CellBackColor = Color.White
				End If
			Next j
		Next i
		If _selectedIndex > 0 And _selectedIndex <= kk Then FlexGrid.Row = _selectedIndex
		If _scrollIndex >= 1 And _scrollIndex <= kk Then FlexGrid.TopRow = _scrollIndex

		Frame1.Text = "Схема \ Разложение \ Количество позиций - " & Str(kk)
		If _selectedIndex > 0 And _selectedIndex <= kk Then
			Label9.Text = "Подколонник :" & vbCrLf & Str(f(_selectedIndex, 19)) & " x" & Str(f(_selectedIndex, 20))
			Label10.Text = "Смещение :" & vbCrLf & Str(f(_selectedIndex, 21)) & " x" & Str(f(_selectedIndex, 22))
			Label13.Text = "Пластина :" & vbCrLf & Str(f(_selectedIndex, 23)) & " x" & Str(f(_selectedIndex, 24))
			' флажки геометрии (Check1(0..4)) - по f(,30) марки; kch: Check1_CheckStateChanged их не переписывает
			kch = 1
			For j = 0 To 4 : Check1(j).Checked = (f(_selectedIndex, 30) = j) : Next j
			kch = 0
			' картинка текущей марки (план, разрезы) - только если она уже рассчитана
			If iris > 0 And iris < 4 And ifix = 0 And Text1(1).Visible = False And f(_selectedIndex, 13) > 0 Then vnp33_Click()
		End If
	End Sub

	' Общие данные марки (подколонник, армирование, подбетонка, бетон ...) переносятся
	' с текущей строки на остальные комбинации той же марки, которые пересчитываются заново.
	Private Sub chod()
		Dim i, k As Short
		Dim kol() As Short = {3, 16, 19, 20, 21, 22, 23, 24, 30, 57, 58, 59, 60, 61, 62, 63, 64, 69, 73, 74, 75, 76, 77, 78, 81, 82, 83, 84, 85, 86, 87, 88, 89, 91, 95, 101, 102, 103, 104, 105, 106, 107, 108, 109, 110, 111, 112, 113, 114, 115, 116, 117, 118, 127, 128, 129, 130, 131, 132, 133, 134}
		If _selectedIndex <= 0 Then Exit Sub
		For i = 1 To kk
			If i <> _selectedIndex And sname(i) = sname(_selectedIndex) Then
				For k = 0 To UBound(kol)
					f(i, kol(k)) = f(_selectedIndex, kol(k))
				Next k
				ResetResults(i)
			End If
		Next i
		ResetResults(_selectedIndex)
	End Sub

	' Геология марки (скважина, подушки, здание, засыпка) - одна для всех комбинаций марки.
	Private Sub chdb()
		Dim i, k As Short
		Dim kol() As Short = {4, 34, 36, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47, 48, 65, 66, 67, 68, 92, 93, 94, 97, 98}
		If _selectedIndex <= 0 Then Exit Sub
		For i = 1 To kk
			If i <> _selectedIndex And sname(i) = sname(_selectedIndex) Then
				For k = 0 To UBound(kol)
					f(i, kol(k)) = f(_selectedIndex, kol(k))
				Next k
				skv(i) = skv(_selectedIndex)
				ltip(i) = ltip(_selectedIndex)
			End If
		Next i
	End Sub

	' Перенос всех данных строки isrc в строку idst (марки хранятся построчно).
	Private Sub perenos(ByVal isrc As Short, ByVal idst As Short)
		Dim k As Short
		For k = 0 To UBound(f, 2) : f(idst, k) = f(isrc, k) : Next k
		For k = 0 To UBound(_loadTable, 2) : _loadTable(idst, k) = _loadTable(isrc, k) : Next k
		For k = 0 To UBound(GemPrices, 2) : GemPrices(idst, k) = GemPrices(isrc, k) : Next k
		For k = 0 To UBound(igemp, 2) : igemp(idst, k) = igemp(isrc, k) : Next k
		For k = 0 To UBound(sfm, 2) : sfm(idst, k) = sfm(isrc, k) : Next k
		For k = 0 To UBound(sgem, 2) : sgem(idst, k) = sgem(isrc, k) : Next k
		For k = 0 To UBound(likisp, 2) : likisp(idst, k) = likisp(isrc, k) : Next k
		sname(idst) = sname(isrc)
		skv(idst) = skv(isrc)
		ltip(idst) = ltip(isrc)
	End Sub

	' Новая комбинация (Комби), добавленная в конец списка, ставится сразу за последней
	' строкой своей марки: комбинации одной марки должны идти подряд.
	Private Sub chod1()
		Dim i, ipos As Short
		ipos = 0
		For i = 1 To _selectedIndex - 1
			If sname(i) = sname(_selectedIndex) Then ipos = i
		Next i
		If ipos = 0 Or ipos = _selectedIndex - 1 Then Exit Sub
		' строка kk+1 - временная
		perenos(_selectedIndex, kk + 1)
		For i = _selectedIndex To ipos + 2 Step -1
			perenos(i - 1, i)
		Next i
		perenos(kk + 1, ipos + 1)
		_selectedIndex = ipos + 1
	End Sub

	' Загрузка в поля ввода строки ichch, найденной по имени марки: переключатели формы
	' подошвы и R грунта приводятся к этой строке. Тип сооружения (Command11) остается выбранным
	' в окне tipso: запись марки берет его оттуда.
	Private Sub chch()
		If ichch <= 0 Then Exit Sub
		If f(ichch, 89) = 1 Then Command3(2).Text = "Круг" Else Command3(2).Text = "Квадр."
		If f(ichch, 35) = 0 Then Command4.Text = "Сейсмика (нет)" Else Command4.Text = "Сейсмика (да)"
	End Sub

	' Результаты строки i сбрасываются: марку нужно пересчитать.
	Private Sub ResetResults(ByVal i As Short)
		f(i, 13) = -30000
		f(i, 14) = -30000
		igemp(i, 1) = -1
	End Sub

	' Смена настройки, влияющей на все марки: результаты всех марок сбрасываются.
	Private Sub nnhh()
		Dim i As Short
		For i = 1 To kk
			ResetResults(i)
		Next i
		pocaz()
	End Sub

	' Разбор поля Text1(3) "H/d/hп" на глубину и подбетонку (rasr - расшифровка строки).
	Private Sub rasr()
		Dim s() As String
		s = Split(Replace(Text1(3).Text, ",", "."), "/")
		If UBound(s) >= 1 Then f(kk + 1, 16) = Val(s(1))
		If UBound(s) >= 2 Then f(kk + 1, 82) = Val(s(2))
		' высота фундамента не меньше глубины заложения минус отметка верха
		If UBound(s) >= 1 Then
			If Val(s(0)) > Val(s(1)) + Val(Text1(17).Text) + 0.0001 Then
				MsgBox("Высота фундамента больше глубины его заложения !", MsgBoxStyle.Exclamation, "Исходные данные")
			End If
		End If
	End Sub

	' Кнопка "Все стороны": режим перебора сторон _checkIndex 0..3, хранится в f(,17).
	' 0 - все комбинации сторон (кратно 0.3 м), 1 - только Amin,Bmin, 2 - A=Amin, 3 - B=Bmin.
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		If _recalcFromCode = 0 And _selectedIndex > 0 And Text1(1).Visible = False Then
			If f(_selectedIndex, 122) = 1 Then zamoroz() : Exit Sub
		End If
		_checkIndex = _checkIndex + 1
		If _checkIndex > 3 Then _checkIndex = 0
		Select Case _checkIndex
			Case 0 : Command5.Text = " Все стороны"
			Case 1 : Command5.Text = "Аmin,Вmin"
			Case 2 : Command5.Text = "А=Аmin"
			Case 3 : Command5.Text = "В=Вmin"
		End Select
		If _selectedIndex > 0 And Text1(1).Visible = False Then
			f(_selectedIndex, 17) = _checkIndex
			If _recalcFromCode = 0 Then
				ResetResults(_selectedIndex)
				pocaz()
			End If
		End If
	End Sub

	' Кнопка отношения сторон: kmnu 1..4 = меню "Подошва" Menu1..Menu4, хранится в f(,18).
	Private Sub Comm6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comm6.Click
		If icmd6 = 0 And _selectedIndex > 0 And Text1(1).Visible = False Then
			If f(_selectedIndex, 122) = 1 Then zamoroz() : Exit Sub
		End If
		kmnu = kmnu + 1
		If kmnu > 4 Or kmnu < 1 Then kmnu = 1
		Menu1.Checked = (kmnu = 1)
		Menu2.Checked = (kmnu = 2)
		Menu3.Checked = (kmnu = 3)
		Menu4.Checked = (kmnu = 4)
		Select Case kmnu
			Case 1 : Comm6.Text = "-"
			Case 2 : Comm6.Text = "1"
			Case 3 : Comm6.Text = "1.5"
			Case 4 : Comm6.Text = "2"
		End Select
		If _selectedIndex > 0 And Text1(1).Visible = False Then
			f(_selectedIndex, 18) = kmnu
			If icmd6 = 0 Then
				ResetResults(_selectedIndex)
				pocaz()
			End If
		End If
	End Sub

	' Меню "Подошва" m1..m4: то же отношение сторон, что кнопка Comm6 (kmnu = номер пункта).
	Private Sub m1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Menu1.Click, Menu2.Click, Menu3.Click, Menu4.Click
		If _selectedIndex > 0 And Text1(1).Visible = False Then
			If f(_selectedIndex, 122) = 1 Then zamoroz() : Exit Sub
		End If
		kmnu = Array.IndexOf(New Object() {Menu1, Menu2, Menu3, Menu4}, eventSender)
		Call Comm6_Click(Comm6, New System.EventArgs())
	End Sub

	' Отношение сторон kmnu -> допустимое отношение (0 - произвольно)
	Private Function kmnu_otn(ByVal km As Short) As Single
		Select Case km
			Case 2 : kmnu_otn = 1
			Case 3 : kmnu_otn = 1.5
			Case 4 : kmnu_otn = 2
			Case Else : kmnu_otn = 0
		End Select
	End Function

	' Массив Command3: 0 - удаление марки, 1 - копирование марки, 2 - форма подошвы Квадр./Круг.
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim Index As Short = Command3.GetIndex(eventSender)
		Dim i, j, irt As Short
		Dim s As String
		Select Case Index
			Case 0
				If _selectedIndex <= 0 Or Text1(1).Visible Then Beep() : Exit Sub
				If f(_selectedIndex, 122) = 1 Then zamoroz() : Exit Sub
				irt = MsgBox("Удалить марку " & sname(_selectedIndex) & " ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Удаление марки")
				If irt = 7 Then Exit Sub
				For i = _selectedIndex To kk - 1
					perenos(i + 1, i)
				Next i
				sname(kk) = ""
				For j = 0 To UBound(f, 2) : f(kk, j) = 0 : Next j
				kk = kk - 1
				If _selectedIndex > kk Then _selectedIndex = kk
				If _scrollIndex > kk Then _scrollIndex = kk
				If _scrollIndex < 1 And kk > 0 Then _scrollIndex = 1
				If kk <> 0 Then MarkScrollBar.Minimum = 1 Else MarkScrollBar.Minimum = 0
				MarkScrollBar.Maximum = kk + 16
				pocaz()
			Case 1
				If _selectedIndex <= 0 Or Text1(1).Visible Then Beep() : Exit Sub
				If kk + 3 > 5999 Then MsgBox("Слишком много марок", MsgBoxStyle.Critical, "Ввод данных") : Exit Sub
				s = InputBox("Название новой марки :", "Копирование марки", sname(_selectedIndex) & "_1")
				If s = "" Then Exit Sub
				For i = 1 To kk
					If sname(i) = s Then MsgBox("Указанная марка уже существует !", MsgBoxStyle.Exclamation, "Копирование марки") : Exit Sub
				Next i
				' копируются все комбинации марки
				j = kk
				For i = 1 To j
					If sname(i) = sname(_selectedIndex) Then
						kk = kk + 1
						perenos(i, kk)
						sname(kk) = s
						f(kk, 122) = 0
					End If
				Next i
				_selectedIndex = j + 1
				_scrollIndex = _selectedIndex
				MarkScrollBar.Minimum = 1
				MarkScrollBar.Maximum = kk + 16
				pocaz()
			Case 2
				If _command3Flag = 0 Then
					If Text1(1).Visible = False And _selectedIndex > 0 Then
						If f(_selectedIndex, 122) = 1 Then zamoroz() : Exit Sub
					End If
					If Val(Command11.Text) = 12 And Command3(2).Text = "Квадр." Then
						MsgBox("Для фундаментов оборудования расчет с круглой полошвой не доступен.", MsgBoxStyle.Critical, "Сообщение")
						Exit Sub
					End If
				End If
				' переключение формы подошвы f(,89): 0 - прямоугольная, 1 - круглая
				If f(_selectedIndex, 89) = 0 Then f(_selectedIndex, 89) = 1 Else f(_selectedIndex, 89) = 0
				If f(_selectedIndex, 89) = 1 Then Command3(2).Text = "Круг" Else Command3(2).Text = "Квадр."
				If _command3Flag = 0 And _selectedIndex > 0 Then
					f_i89 = f(_selectedIndex, 89)
					If Text1(1).Visible = False Then
						For i = 1 To kk
							If sname(i) = sname(_selectedIndex) Then
								f(i, 89) = f(_selectedIndex, 89)
								If f(i, 89) = 1 Then f(i, 2) = f(i, 1)
								ResetResults(i)
							End If
						Next i
						pocaz()
					End If
				End If
		End Select
	End Sub

	' Марка заблокирована (f(,122)=1): редактирование не допускается.
	Private Sub zamoroz()
		MsgBox("Марка " & sname(_selectedIndex) & " заблокирована для редактирования (фиксация размеров). Для изменения данных снимите блокировку.", MsgBoxStyle.Exclamation, "Фиксация марок")
	End Sub

	' Клик по таблице марок: выбранная строка становится текущей маркой.
	' _gridClickPending = 1 - вызов из кода: строка таблицы ставится на _selectedIndex.
	Private Sub MS1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FlexGrid.ClickEvent
		If _gridClickPending = 1 Then
			If _selectedIndex < 1 Or _selectedIndex > kk Then Exit Sub
			FlexGrid.Row = _selectedIndex
		Else
			If kk = 0 Or Text1(1).Visible = True Then Beep() : Exit Sub
			If FlexGrid.Row < 1 Or FlexGrid.Row > kk Then Beep() : Exit Sub
			_selectedIndex = FlexGrid.Row
			' таблица остается на той странице, где ее оставили (листание, колесо мыши)
			_scrollIndex = FlexGrid.TopRow
			MarkScrollBar.Value = _scrollIndex
			pocaz()
		End If
		Text1(0).Text = sname(_selectedIndex)
		_checkIndex = Int(f(_selectedIndex, 17))
		_checkIndex = _checkIndex - 1
		If _checkIndex = -1 Then _checkIndex = 3
		_recalcFromCode = 1
		Call Command5_Click(Command5, New System.EventArgs())
		_recalcFromCode = 0
		kmnu = Int(f(_selectedIndex, 18))
		kmnu = kmnu - 1
		If kmnu = 0 Then kmnu = 4
		icmd6 = 1
		Call Comm6_Click(Comm6, New System.EventArgs())
		icmd6 = 0
		If f(_selectedIndex, 89) = 1 Then Command3(2).Text = "Круг" Else Command3(2).Text = "Квадр."
		Label9.Text = "Подколонник :" & vbCrLf & Str(f(_selectedIndex, 19)) + " x" + Str(f(_selectedIndex, 20))
		Label10.Text = "Смещение :" & vbCrLf & Str(f(_selectedIndex, 21)) + " x" + Str(f(_selectedIndex, 22))
		Label13.Text = "Пластина :" & vbCrLf & Str(f(_selectedIndex, 23)) + " x" + Str(f(_selectedIndex, 24))
		Call UpdateModeDisplay()
	End Sub

	' Меню "Разложить": разложение нагрузок текущей марки (RecalculateFoundation / CalculateRazValues).
	Private Sub rr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RecalcMenuItem.Click
		sys9 = sys8
		If _selectedIndex = 0 Then Exit Sub
		RecalculateFoundation()
		If Text1(1).Visible = False Then CalculateRazValues()
	End Sub

	' "Выводить результаты разложения": окно InputTextBox3(1) с результатами разложения.
	Private Sub vr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ActionMenuItem.Click
		sys9 = sys8
		If ActionMenuItem.Checked Or InputTextBox3(1).Visible Then
			ActionMenuItem.Checked = False
			InputTextBox3(1).Visible = False
		Else
			ActionMenuItem.Checked = True
			InputTextBox3(1).Visible = True
			rr_Click(RecalcMenuItem, New System.EventArgs())
		End If
	End Sub

	' Ввод параметров разложения: i1 - коэффициент (делитель) в _loadTable(,i1),
	' i2 - плечо перевода в краевую нагрузку в _loadTable(,i2) (0 - без перевода).
	Private Sub razlog(ByVal sz As String, ByVal i1 As Short, ByVal i2 As Short)
		Dim s1, s2 As String
		If _selectedIndex = 0 And Text1(1).Visible = False Then MsgBox("Не выбрана марка !", MsgBoxStyle.Information, "Разложение") : Exit Sub
		If Text1(1).Visible = False Then
			If f(_selectedIndex, 122) = 1 Then zamoroz() : Exit Sub
		End If
		s1 = InputBox("Разложить " & sz & " : коэффициент разложения (0 - без разложения)", "Разложение нагрузок", "0")
		If s1 = "" Then Exit Sub
		s1 = Replace(s1, ",", ".")
		s2 = "0"
		If i2 > 0 Then
			s2 = InputBox("Разложить " & sz & " : плечо перевода момента в вертикальную силу, м (0 - без перевода)", "Разложение нагрузок", "0")
			If s2 = "" Then Exit Sub
			s2 = Replace(s2, ",", ".")
		End If
		sys9 = sys8
		If Text1(1).Visible And (_selectedIndex = 0 Or Text1(0).Text <> sname(_selectedIndex)) Then
			If i1 = 1 Then _scaleFactorA = Val(s1)
			If i1 = 2 Then _scaleFactorB = Val(s1) : _hollowRatioA = Val(s2)
			If i1 = 4 Then _scaleFactorC = Val(s1) : _hollowRatioB = Val(s2)
		Else
			_loadTable(_selectedIndex, i1) = Val(s1)
			If i2 > 0 Then _loadTable(_selectedIndex, i2) = Val(s2)
			If Text1(1).Visible Then
				If i1 = 1 Then _scaleFactorA = Val(s1)
				If i1 = 2 Then _scaleFactorB = Val(s1) : _hollowRatioA = Val(s2)
				If i1 = 4 Then _scaleFactorC = Val(s1) : _hollowRatioB = Val(s2)
			Else
				ResetResults(_selectedIndex)
			End If
		End If
		rr_Click(RecalcMenuItem, New System.EventArgs())
		If Text1(1).Visible = False Then pocaz()
	End Sub

	Private Sub dfgfdgh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DfgfdghMenuItem.Click
		razlog("P и T", 1, 0)
	End Sub

	Private Sub ljgsd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LjgsdMenuItem.Click
		razlog("Mb", 2, 3)
	End Sub

	Private Sub welui_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles welui.Click
		razlog("Ma", 4, 5)
	End Sub

	' R грунта по скважине: геология (Frame6) вместо заданного R (Frame2, Text1(10)).
	Private Sub rfrefe_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rfrefe.Click
		rfrefe.Checked = True
		ManualRMenuItem.Checked = False
		Frame2.Visible = False
		Frame6.Visible = True
		Text1(10).Visible = False
	End Sub

	' R грунта задано (по таблице): поле Text1(10) в Frame2.
	Private Sub efrrtgrt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ManualRMenuItem.Click
		rfrefe.Checked = False
		ManualRMenuItem.Checked = True
		Frame6.Visible = False
		Frame2.Visible = True
		If Text1(1).Visible Then Text1(10).Visible = True
	End Sub

	Private Sub ManualRMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		efrrtgrt_Click(eventSender, eventArgs)
	End Sub

	' Меню "Схема": план расположения фундаментов.
	Private Sub shemm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles shemm.Click
		If Text1(1).Visible Then MsgBox("Закончите корректировку данных !", MsgBoxStyle.Information, "Сообщение") : Exit Sub
		sys9 = sys8
		PlanForm.Show()
	End Sub

	' "Выполнить расчет текущей марки с отчетом".
	Private Sub fdgd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CalculateMenuItem.Click
		Dim bo As Boolean
		If _selectedIndex = 0 Then MsgBox("Не выбрана марка !", MsgBoxStyle.Information, "Сообщение") : Exit Sub
		bo = MenuItem09.Checked
		MenuItem09.Checked = True
		_displaySubMode = 1
		Co6_Click(RecalcButton, New System.EventArgs())
		If wr_p <> 0 Then MenuItem09.Checked = bo : Exit Sub
		_printStep = 4
		vnp_Click(PrintMenuItem, New System.EventArgs())
		_printStep = 0
		kprint = 0
		MenuItem09.Checked = bo
		Form33.Show()
		Form33.R1.Text = sgrup & sr11
	End Sub

	' Массив cmdrasch: 0 план, 1 все марки, 2 А-А, 3 B-B, 4 ось, 5 плита, 6 подколонник.
	Private Sub cmdrasch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdrasch.Click
		Dim Index As Short = cmdrasch.GetIndex(eventSender)
		Dim i, isel As Short
		Select Case Index
			Case 0 : inexx0()
			Case 1
				If Text1(1).Visible Then MsgBox("Закончите корректировку данных !", MsgBoxStyle.Exclamation, "Сообщение") : Exit Sub
				If kk = 0 Then MsgBox("Нет марок фундаментов !", MsgBoxStyle.Information, "Сообщение") : Exit Sub
				iprover = 0
				prover()
				If iprover = 1 Then iprover = 0 : Exit Sub
				isel = _selectedIndex
				For i = 1 To kk
					_selectedIndex = i
					Co6_Click(RecalcButton, New System.EventArgs())
					Application.DoEvents()
				Next i
				If isel > 0 Then _selectedIndex = isel
				pocaz()
			Case 2 : inexx2()
			Case 3 : inexx3()
			Case 4 : inexx4()
			Case 5 : inexx()
			Case 6
				If Text1(3).Visible = True Then MsgBox("Закончите корректировку данных !", vbExclamation, "Сообщение") : Exit Sub
				If _selectedIndex = 0 Then Exit Sub
				iris = 4
				PedestalIndex = _selectedIndex
				DrawPanel.Visible = True
				raschog_Click()
				' все расчеты марки выполнены (Button4 "Фиксация марки" требует f(,119) = 3)
				f(_selectedIndex, 119) = 3
		End Select
	End Sub
End Class
