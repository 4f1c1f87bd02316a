Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form

	' Меню "Утилиты": 1 - фактические марки и расход материалов, 3 - DWG Конструктор, 5 - жесткости.
	Private Sub yuty_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionMenuItems.Click
		Dim Index As Short = OptionMenuItems.GetIndex(eventSender)
		If Text1(1).Visible Then MsgBox("Закончите корректировку данных !", MsgBoxStyle.Information, "Сообщение") : Exit Sub
		sys9 = sys8
		Me.Enabled = False
		Select Case Index
			Case 1 : fact_m.Show()
			Case 3 : aut.Show()
			Case 5 : jest.Show()
		End Select
	End Sub

	' Тип сооружения: окно tipso записывает тип в Command11.
	Private Sub Command11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command11.Click
		Me.Enabled = False
		tipso.Show()
	End Sub

	' Засыпка: средневзвешенный удельный вес грунта засыпки (окно vzv) -> Text6(2).
	Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
		Dim s() As String
		vzv.LayerGrid2.Visible = False
		vzv.LayerGrid1.Visible = True
		vzv.LayerGrid1.FormatString = "№     |  Высота слоя h, м  | Удельный вес частиц грунта Ys,т/м3| Коэффициент пористости e | Значение YI', т/м3 | Грунтовые воды"
		' глубина от подошвы до черновой отметки - d текущей марки (или из поля "H/d/hп" при вводе)
		s = Split(Replace(Text1(3).Text, ",", "."), "/")
		' The typed d is used only while a mark is being edited and only if at least one "/" is
		' present; otherwise the stored d of the current mark, f(,16), is shown with one to three
		' decimals. With no mark selected and no edit in progress, Label3 keeps its previous text.
		If Text1(1).Visible And UBound(s) >= 1 Then
			vzv.Label3.Text = s(1)
		ElseIf _selectedIndex > 0 Then
			vzv.Label3.Text = Format(f(_selectedIndex, 16), "0.0##")
		End If
		' УГВ над подошвой hw, м (skvaj.Text9: выше подошвы - плюс)
		vzv.Label5.Text = skvaj.Text9.Text
		Me.Enabled = False
		vzv.Show()
	End Sub

	' "Все": подбор подошв всех марок, как кнопка cmdrasch(1).
	Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click
		' Passes cmdrasch(1) as the sender, so this button and that one take exactly the same
		' path.
		cmdrasch_Click(cmdrasch(1), New System.EventArgs())
	End Sub

	' Импорт нагрузок из комбинатора: записи "&<узел> ZENMETRO ..." из буфера обмена -> table_k.
	Private Sub Label24_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label24.Click
		If Text1(1).Visible Then MsgBox("Закончите корректировку данных !", MsgBoxStyle.Information, "Нагрузки") : Exit Sub
		' Only the presence of the marker anywhere in the clipboard is checked here; the node
		' records themselves are parsed later by uzel_nagr.
		If InStr(1, My.Computer.Clipboard.GetText, "ZENMETRO") = 0 Then
			MsgBox("В буфере обмена нет нагрузок из комбинатора !", MsgBoxStyle.Information, "Нагрузки")
			Exit Sub
		End If
		' нагрузки узлов; table_k возвращает их через буфер обмена в Timer1
		s_loads_bufer = My.Computer.Clipboard.GetText
		Me.Enabled = False
		load_table_k()
	End Sub

	' Сценарии table_k, по одной строке таблицы узлов за шаг таймера.
	' [1] новая марка из прототипа, [2]/[3] добавить нагрузки в марку по названию/по схеме,
	' [4]/[5] заменить нагрузки, [6] ничего. Нагрузки узла - по 5 чисел P Ma Mb Ta Tb на комбинацию.
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		Dim i, k, j, n, isel As Short
		Dim sc, sm As String
		Dim v() As Single
		' The timer is stopped at once and restarted only after a row has been handled, so each
		' tick processes exactly one row and two ticks never overlap.
		Timer1.Enabled = False
		' ProgressIndicator.Value doubles as the row index into table_k.NodeGrid; processing ends
		' when it reaches Maximum or runs past the grid's rows.
		i = ProgressIndicator.Value
		If i < table_k.NodeGrid.Rows.Count Then
			sc = CStr(table_k.NodeGrid.Item(6, i).Value)
			sm = ""
			' Column 6 holds the scenario tags. The target mark name comes from column 3 for [1]
			' (prototype), column 4 for [2]/[4] (by name) and column 5 for [3]/[5] (by scheme); if
			' several tags are present, the later test wins.
			If InStr(sc, "[1]") > 0 Then sm = CStr(table_k.NodeGrid.Item(3, i).Value)
			If InStr(sc, "[2]") > 0 Or InStr(sc, "[4]") > 0 Then sm = CStr(table_k.NodeGrid.Item(4, i).Value)
			If InStr(sc, "[3]") > 0 Or InStr(sc, "[5]") > 0 Then sm = CStr(table_k.NodeGrid.Item(5, i).Value)
			isel = 0
			' isel becomes the first row with that name. It stays 0 when no row matches, and then
			' the node row is skipped and is not marked as done.
			For k = 1 To kk
				If sname(k) = sm Then isel = k : Exit For
			Next k
			' Column 0 holds the node label, which is looked up as "&<node> ZENMETRO" in the
			' current clipboard text.
			v = uzel_nagr(My.Computer.Clipboard.GetText, CStr(table_k.NodeGrid.Item(0, i).Value))
			' Only complete groups of five count. 12 numbers give UBound 11 and n = 12 \ 5 = 2
			' combinations, and the last two numbers are dropped; an empty result gives UBound -1
			' and n = 0, so nothing is applied.
			n = (UBound(v) + 1) \ 5
			If isel > 0 And n > 0 And InStr(sc, "[6]") = 0 Then
				If InStr(sc, "[1]") > 0 Then
					' For [1] the prototype row is carried to a new row kk + 1 through perenos,
					' and that row takes the node label as its mark name. From here on isel and sm
					' refer to the new mark, so the steps below fill it and leave the prototype
					' alone.
					perenos(isel, kk + 1)
					kk = kk + 1
					sname(kk) = CStr(table_k.NodeGrid.Item(0, i).Value)
					isel = kk
					sm = sname(kk)
				End If
				If InStr(sc, "[4]") > 0 Or InStr(sc, "[5]") > 0 Then
					' остается одна строка марки, остальные комбинации удаляются
					k = isel + 1
					Do While k <= kk
						If sname(k) = sm Then
							For j = k To kk - 1 : perenos(j + 1, j) : Next j
							sname(kk) = ""
							kk = kk - 1
						Else
							k = k + 1
						End If
					Loop
				End If
				For j = 0 To n - 1
					' For the add scenarios [2]/[3] every combination gets a new row. For [1], [4]
					' and [5] the first combination overwrites row isel and only the rest are
					' appended; for example, [4] with n = 3 leaves the mark with three rows: the
					' old one rewritten and two new ones.
					If j > 0 Or InStr(sc, "[2]") > 0 Or InStr(sc, "[3]") > 0 Then
						' новая комбинация - за последней строкой марки
						perenos(isel, kk + 1)
						kk = kk + 1
						_selectedIndex = kk
						' chod1 works from _selectedIndex, so that index is set to the new row
						' first. isel is read back afterwards because chod1 may leave the row at
						' another index.
						chod1()
						isel = _selectedIndex
					End If
					' Columns 5..9 of f receive P, Ma, Mb, Ta and Tb of combination j from
					' v(5j)..v(5j+4); for j = 1 that is v(5)..v(9).
					For k = 0 To 4 : f(isel, 5 + k) = v(j * 5 + k) : Next k
					ResetResults(isel)
				Next j
				' Column 8 is the status cell. Rows skipped because of [6], an unknown mark or
				' missing numbers keep their previous text.
				table_k.NodeGrid.Item(8, i).Value = "выполнено"
			End If
			' Until the last row is reached, the next index is stored and the timer is restarted
			' for one more tick.
			If i < ProgressIndicator.Maximum Then
				ProgressIndicator.Value = i + 1
				Timer1.Enabled = True
				Exit Sub
			End If
		End If
		' This final part runs once. It hides the progress bar, shows the grid, brings the scroll
		' range and the current mark in line with the new kk, redraws the table and enables the
		' form again.
		b_loads = False
		ProgressIndicator.Visible = False
		FlexGrid.Visible = True
		If kk <> 0 Then MarkScrollBar.Minimum = 1
		' The maximum stays 16 above kk; with kk = 0 the minimum is left unchanged.
		MarkScrollBar.Maximum = kk + 16
		' Rows removed by [4]/[5] can leave _selectedIndex beyond kk, so it is pulled back to the
		' last row.
		If _selectedIndex > kk Then _selectedIndex = kk
		pocaz()
		Me.Enabled = True
		MsgBox("Сценарии по нагрузкам выполнены.", MsgBoxStyle.Information, "Нагрузки из комбинатора")
	End Sub

	' Числа записи узла uz в тексте комбинатора: от "&uz ZENMETRO" до следующего "&".
	Private Function uzel_nagr(ByVal s As String, ByVal uz As String) As Single()
		Dim i, g As Integer
		Dim a() As String
		Dim r As New List(Of Single)
		' InStr finds only the first occurrence of "&", the label, a space and "ZENMETRO".
		i = InStr(1, s, "&" & uz & " ZENMETRO")
		If i > 0 Then
			' The marker is 1 + Len(uz) + 9 characters long, so Mid from i + Len(uz) + 10 starts
			' right after it; with uz = "12" found at position 1, the text is taken from position
			' 13.
			s = Mid(s, i + Len(uz) + 10)
			' The record ends at the next "&", where the next node begins; for the last record the
			' rest of the text is kept.
			g = InStr(1, s, "&")
			If g > 0 Then s = VB.Left(s, g - 1)
			' Line breaks, tabs and semicolons all become spaces, so any of them may separate the
			' numbers. Repeated separators give empty parts, and those are skipped.
			a = Split(Replace(Replace(Replace(Replace(s, vbCr, " "), vbLf, " "), vbTab, " "), ";", " "), " ")
			For g = 0 To UBound(a)
				' Decimal commas become dots for Val. A token that Val can't read, such as a word,
				' still adds an element with the value 0.
				If a(g) <> "" Then r.Add(Val(Replace(a(g), ",", ".")))
			Next g
		End If
		' When the node is not found the array is empty, and callers see UBound -1.
		Return r.ToArray()
	End Function

	' Осадка: настройки расчета осадки (окно os).
	Private Sub erfeh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles erfeh.Click
		If Text1(1).Visible Then MsgBox("Закончите корректировку данных !", MsgBoxStyle.Information, "Сообщение") : Exit Sub
		Me.Enabled = False
		os.Show()
	End Sub

	Private Sub m_armir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_armir.Click
		Me.Enabled = False
		armir.Show()
	End Sub

	' Расчет закрепления стоек; Form33 возвращается в stoyka по b_stoyka.
	Private Sub m_stoyka_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_stoyka.Click
		Me.Enabled = False
		stoyka.Show()
	End Sub

	' Кнопка сетки косвенного армирования (местное сжатие подколонника).
	Private Sub Command12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command12.Click
		Me.Enabled = False
		setka_.Show()
	End Sub

	Private Sub deded_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles deded.Click
		deded.Checked = Not deded.Checked
	End Sub

	Private Sub ererw_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ererw.Click
		ererw.Checked = Not ererw.Checked
	End Sub

	Private Sub m_nesush_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_nesush.Click
		m_nesush.Checked = Not m_nesush.Checked
	End Sub

	' Сейсмичность площадки: менее 7 / 7 / 8 / 9 баллов.
	Private Sub seys6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles seys6.Click
		Dim Index As Short = seys6.GetIndex(eventSender)
		Dim i As Short
		sys9 = sys8
		' Items 6 to 9 behave as one radio group: only the clicked index stays checked.
		For i = 6 To 9
			seys6(i).Checked = (i = Index)
		Next i
		nnhh()
	End Sub

	' Категория грунта по сейсмическим свойствам I / II / III.
	Private Sub seys1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles seys1.Click, seys2.Click, seys3.Click
		sys9 = sys8
		' The three items form a radio group by comparing the sender, which lets one handler serve
		' all three; seys11_Click does the same.
		seys1.Checked = (eventSender Is seys1)
		seys2.Checked = (eventSender Is seys2)
		seys3.Checked = (eventSender Is seys3)
		nnhh()
	End Sub

	' Уровень ответственности КС-3 / КС-2 / КС-1.
	Private Sub seys11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles seys11.Click, seys22.Click, seys33.Click
		sys9 = sys8
		seys11.Checked = (eventSender Is seys11)
		seys22.Checked = (eventSender Is seys22)
		seys33.Checked = (eventSender Is seys33)
		nnhh()
	End Sub

	Private Sub m_geot_kat_soor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_geot_kat_soor.Click
		Dim s As String
		' The default answer is the first character of the menu text, which holds the current
		' category. The text is rebuilt with the chosen number first so that this read keeps
		' working.
		s = InputBox("Задайте геотехническую категорию сооружения (1, 2 или 3)", "Геотехническая категория", VB.Left(m_geot_kat_soor.Text, 1))
		If s = "" Then Exit Sub
		' Only 1, 2 or 3 pass. "2.5" is refused, while "2x" reads as 2 and is accepted and stored
		' as "2".
		If Val(s) <> 1 And Val(s) <> 2 And Val(s) <> 3 Then MsgBox("Некорректное значение", MsgBoxStyle.Critical, "Геотехническая категория") : Exit Sub
		sys9 = sys8
		m_geot_kat_soor.Text = Format(Val(s), "0") & " - Геотехническая категория сооружения (таблица 4.1 СП 22.13330.2016)"
	End Sub

	Private Sub m_vestf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_vestf.Click
		Dim s As String
		' The current value is read with Val from the start of the menu text; Str writes it with a
		' dot and a leading space.
		s = InputBox("Задайте нормативный объемный вес материала фундамента, т/м3", "Объемный вес", Str(Val(m_vestf.Text)))
		' Commas are replaced before the empty check; a cancelled box returns "", and the handler
		' exits.
		s = Replace(s, ",", ".")
		If s = "" Then Exit Sub
		If Val(s) <= 0 Then MsgBox("Некорректное значение", MsgBoxStyle.Critical, "Объемный вес") : Exit Sub
		sys9 = sys8
		' Format follows the system decimal separator, so any comma is swapped back to a dot to
		' keep the leading number readable by Val: entering 2,45 gives "2.45 т/м3 - ...".
		m_vestf.Text = Format(Val(s), "0.0##").Replace(",", ".") & " т/м3 - нормативный объемный вес материала фундамента"
		nnhh()
	End Sub

	' "Отобразить нормативные значения нагрузок": таблица марок переключается между расчетными
	' и нормативными нагрузками.
	Private Sub Button6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button6.Click
		' Only the flag changes here; pocaz redraws the table according to it.
		b_norm_vid = Not b_norm_vid
		pocaz()
	End Sub

	' "Векторное сложение нагрузок для текущей марки": во всех комбинациях марки Ma, Mb и Ta, Tb
	' заменяются их равнодействующими M = √(Ma² + Mb²), T = √(Ta² + Tb²) по направлению A.
	Private Sub m_vect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_vect.Click
		Dim k As Short
		If _selectedIndex = 0 Then MsgBox("Не выбрана марка !", MsgBoxStyle.Information, "Нагрузки") : Exit Sub
		For k = 1 To kk
			If sname(k) = sname(_selectedIndex) Then
				' Every row with the mark's name, meaning every load combination of the mark, is
				' changed. Ma = 3 and Mb = 4 give Ma = 5 and Mb = 0; the result is never negative,
				' whatever the signs of the components.
				f(k, 6) = Math.Sqrt(f(k, 6) ^ 2 + f(k, 7) ^ 2) : f(k, 7) = 0
				f(k, 8) = Math.Sqrt(f(k, 8) ^ 2 + f(k, 9) ^ 2) : f(k, 9) = 0
			End If
		Next
		pocaz()
	End Sub

	Private Sub shivs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles shivs.Click
		Dim s As String
		s = InputBox("Задайте шаг изменения высоты ступени при подборе, мм", "Шаг ступени", Str(Val(shivs.Text)))
		If s = "" Then Exit Sub
		If Val(s) <= 0 Then MsgBox("Некорректное значение", MsgBoxStyle.Critical, "Шаг ступени") : Exit Sub
		sys9 = sys8
		' Int truncates: "25.7" gives 25. Because Val stops at a comma, "25,7" also gives 25.
		shivs.Text = Format(Int(Val(s)), "0") & " - Шаг изменения высоты ступени (при поборе), мм"
	End Sub

	' Шаг подбора подошвы и минимальные высоты ступеней (мм), полезная нагрузка на поверхности (т/м2):
	' число в начале текста пункта читают подбор и расчет.
	Private Sub MenuValue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EdwfrwMenuItem.Click, MvvsMenuItem.Click, MvssMenuItem.Click, LabelMenu.Click, LoadMenuItem.Click
		Dim s, t As String
		' t is the part of the item text from " - " on. The new text is the number followed by t,
		' so the description survives every edit; Mid(t, 3) drops the " -" for the prompt.
		t = Mid(eventSender.Text, InStr(eventSender.Text, " - "))
		s = InputBox("Задайте значение:" & Mid(t, 3), "Дополнительно", Trim(Str(Val(eventSender.Text))))
		If s = "" Then Exit Sub
		s = Replace(s, ",", ".")
		' Zero is allowed only for LoadMenuItem (the surface load); every other item needs a
		' positive value.
		If Val(s) < 0 Or (Val(s) = 0 And eventSender IsNot LoadMenuItem) Then MsgBox("Некорректное значение", MsgBoxStyle.Critical, "Дополнительно") : Exit Sub
		sys9 = sys8
		' Other items keep only the integer part, so "175.6" typed for "150 - ..." becomes "175 -
		' ...". The load keeps its decimals: "0,5" becomes "0.5 - ...".
		If eventSender IsNot LoadMenuItem Then s = Str(Int(Val(s)))
		eventSender.Text = Trim(Str(Val(s))) & t
	End Sub

	Private Sub MenuItem07_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem07.Click
		MenuItem07.Checked = Not MenuItem07.Checked
	End Sub

	' Листание списка марок на страницу (видимые строки таблицы) вниз / вверх; текущей становится
	' марка верхней строки страницы.
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Moves by one page of currently visible rows; MarkaSverhu clamps the target.
		MarkaSverhu(FlexGrid.TopRow + StranicaMarok())
	End Sub

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		MarkaSverhu(FlexGrid.TopRow - StranicaMarok())
	End Sub

	' Таблица листается к строке r (1..kk), и ее марка становится текущей, как при щелчке по строке.
	Private Sub MarkaSverhu(ByVal r As Integer)
		If kk = 0 Or Text1(1).Visible Then Beep() : Exit Sub
		' Rows 1..kk hold the marks, so the target is kept in that range: with kk = 40, TopRow 35
		' and a 10-row page, 45 becomes 40.
		r = Math.Max(1, Math.Min(kk, r))
		FlexGrid.TopRow = r
		FlexGrid.Row = r
		' The row is made current through the mouse-click handler, so everything tied to selecting
		' a mark follows.
		MS1_ClickEvent(FlexGrid, New System.EventArgs())
	End Sub

	' Page Down / Page Up в таблице марок: текущей становится выделенная строка, как при щелчке.
	Private Sub FlexGrid_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles FlexGrid.KeyUp
		' Reacts on key release, after the grid has already moved its selection.
		If eventArgs.KeyCode = Keys.PageDown Or eventArgs.KeyCode = Keys.PageUp Then MS1_ClickEvent(FlexGrid, New System.EventArgs())
	End Sub

	' Число строк марок, видимых в таблице.
	Private Function StranicaMarok() As Short
		Dim n As Short
		' Counts rows from TopRow while they are visible and stops at the first hidden row or at
		' the end of the grid.
		Do While FlexGrid.TopRow + n < FlexGrid.Rows AndAlso FlexGrid.RowIsVisible(FlexGrid.TopRow + n)
			n = n + 1
		Loop
		' The result is at least 1, so a page step moves at least one row whenever there is room.
		If n < 1 Then n = 1
		Return n
	End Function

	' Сейсмика (нет/да): при вводе - запоминается cmdvvod в f(,35), иначе - сразу у всех строк марки.
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Dim i As Short
		' Structure type 12 in Command11 is rejected before anything changes.
		If Val(Command11.Text) = 12 Then MsgBox("Для фундаментов оборудования расчет на особое сочетание не предусмотрен.", MsgBoxStyle.Critical, "Сообщение") : Exit Sub
		If Text1(1).Visible = False Then
			If _selectedIndex <= 0 Then Beep() : Exit Sub
			' Outside editing, a mark must be selected. When its f(,122) is 1 the mark is locked,
			' and only zamoroz runs.
			If f(_selectedIndex, 122) = 1 Then zamoroz() : Exit Sub
		End If
		' The caption itself holds the state; during editing only the caption changes.
		If Command4.Text = "Сейсмика (нет)" Then Command4.Text = "Сейсмика (да)" Else Command4.Text = "Сейсмика (нет)"
		If Text1(1).Visible = False Then
			' Every row with the mark's name gets f(,35) = 0 or 1 and has its results reset.
			For i = 1 To kk
				If sname(i) = sname(_selectedIndex) Then
					If Command4.Text = "Сейсмика (нет)" Then f(i, 35) = 0 Else f(i, 35) = 1
					ResetResults(i)
				End If
			Next i
			pocaz()
		End If
	End Sub

	' Переименование текущей марки во всех ее строках и на схеме.
	Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
		Dim s, so As String
		Dim i As Short
		If _selectedIndex <= 0 Or Text1(1).Visible Then Beep() : Exit Sub
		so = sname(_selectedIndex)
		s = Trim(InputBox("Новое название марки " & so & " :", "Переименование марки", so))
		' Cancel, blank input or the unchanged name leaves everything as it was.
		If s = "" Or s = so Then Exit Sub
		' All rows are checked for the new name before anything is changed, so a name clash aborts
		' without a partial rename.
		For i = 1 To kk
			If sname(i) = s Then MsgBox("Марка " & s & " уже есть !", MsgBoxStyle.Exclamation, "Переименование марки") : Exit Sub
		Next i
		sys9 = sys8
		For i = 1 To kk
			If sname(i) = so Then sname(i) = s
		Next i
		' FoundationGrid is edited through its current cell. Column 0 is fixed, and Row steps over
		' the data rows, replacing each cell that equals the old name.
		sh_f.FoundationGrid.Col = 0
		For i = 1 To sh_f.FoundationGrid.Rows - 1
			sh_f.FoundationGrid.Row = i
			If sh_f.FoundationGrid.Text = so Then sh_f.FoundationGrid.Text = s
		Next i
		Text1(0).Text = s
		pocaz()
	End Sub

	' Комби - добавление комбинации нагрузок к существующей марке; не для фундаментов оборудования.
	Private Sub Check5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check5.CheckStateChanged
		' When b_fom is False the box is unchecked again. Unchecking raises this event once more,
		' but then Checked is False and nothing happens.
		If Check5.Checked And Val(Command11.Text) = 12 And b_fom = False Then
			MsgBox("Для фундаментов оборудования комбинации следует задавать в окне с нагрузками.", MsgBoxStyle.Critical, "Сообщение")
			Check5.Checked = False
		End If
	End Sub

	' Грунт подушки (Combo2) и ее толщина (Text1(18)): слой 1 - if11_gp/if12_gp, слой 2 - if21_gp/if22_gp.
	Private Sub Combo2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.SelectedIndexChanged
		' i_combo2 = 1 marks a change made by Command19_Click itself. That selection must not be
		' stored, or one cushion's values would overwrite the other's.
		If i_combo2 = 1 Then Exit Sub
		' The button caption shows which cushion is displayed: "Подушка 1" stores into if11_gp,
		' otherwise into if21_gp.
		If Command19.Text = "Подушка 1" Then if11_gp = Combo2.SelectedIndex Else if21_gp = Combo2.SelectedIndex
	End Sub

	Private Sub Command19_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command19.Click
		' The guard is raised before SelectedIndex and Text1(18) are set, so neither
		' Combo2_SelectedIndexChanged nor Text1_TextChanged stores those values. It is lowered
		' afterwards.
		i_combo2 = 1
		If Command19.Text = "Подушка 1" Then
			Command19.Text = "Подушка 2"
			' An index beyond the list is not applied, and the combo keeps its previous selection.
			If if21_gp < Combo2.Items.Count Then Combo2.SelectedIndex = if21_gp
			Text1(18).Text = Format(if22_gp, "0")
		Else
			Command19.Text = "Подушка 1"
			If if11_gp < Combo2.Items.Count Then Combo2.SelectedIndex = if11_gp
			Text1(18).Text = Format(if12_gp, "0")
		End If
		i_combo2 = 0
	End Sub

	' Подколонники: 0 - количество (1/a/b/4) в f(,75); 1, 2 - базы (окно kolpod).
	Private Sub Command20_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command20.Click
		Dim Index As Short = Command20.GetIndex(eventSender)
		If Index = 0 Then
			If _selectedIndex <= 0 Or Text1(1).Visible Then Beep() : Exit Sub
			If f(_selectedIndex, 122) = 1 Then zamoroz() : Exit Sub
			sys9 = sys8
			' f(,75) cycles 0 -> 1 -> 2 -> 3 -> 0: from 3, adding 1 gives 4, which exceeds 3 and
			' wraps to 0.
			f(_selectedIndex, 75) = f(_selectedIndex, 75) + 1
			If f(_selectedIndex, 75) > 3 Then f(_selectedIndex, 75) = 0
			UpdateModeDisplay()
			chod()
			pocaz()
		Else
			Me.Enabled = False
			kolpod.Show()
		End If
	End Sub

	' Таблица сил: значение ячейки задается двойным щелчком или Enter (номер строки ставится сам).
	Private Sub MS3_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BoreholeGrid.DblClick
		Dim s As String
		Dim r As Short = BoreholeGrid.Row, c As Short = BoreholeGrid.Col
		' Row 0 is the header. Column 0 holds the automatic number and can't be edited.
		If r < 1 Then Exit Sub
		If c = 0 Then MsgBox("Силы нумеруются автоматически.", MsgBoxStyle.Information, "Нейтральная ось") : Exit Sub
		' The prompt uses the column titles from FormatString split on "|", so column c asks for
		' the c-th title.
		s = InputBox("Задайте " & Split(BoreholeGrid.FormatString, "|")(c) & ":", "Нейтральная ось", BoreholeGrid.Text)
		If s = "" Then Exit Sub
		' The value is stored in normalized form (comma to dot, then Val and Str); text that Val
		' can't read becomes "0".
		BoreholeGrid.Text = Trim(Str(Val(Replace(s, ",", "."))))
		sys9 = sys8
		DrawGraph()
		' The edited cell is selected again after the redraw.
		BoreholeGrid.Row = r : BoreholeGrid.Col = c
	End Sub

	Private Sub MS3_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles BoreholeGrid.KeyPressEvent
		' Enter does the same as a double click.
		If eventArgs.keyAscii = System.Windows.Forms.Keys.Return Then MS3_DblClick(BoreholeGrid, New System.EventArgs())
	End Sub

	' "Грунтовые воды" (вода в весе засыпки - vzv, коэффициент трения подошвы): смена щелчком
	' делает результаты всех марок устаревшими; чтение проекта ставит флажок без сброса.
	Private Sub Check4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check4.Click
		sys9 = sys8
		nnhh()
	End Sub

	' Таблица сил (BoreholeGrid: 0 номер, 1 N т, 2 X мм, 3 Y мм): 7 добавить, 8 удалить строку.
	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		BoreholeGrid.Rows = BoreholeGrid.Rows + 1
		BoreholeGrid.Row = BoreholeGrid.Rows - 1
		BoreholeGrid.Col = 0
		' A new row is numbered with its own index, so the numbers keep matching row positions; N,
		' X and Y start at 0.
		BoreholeGrid.Text = CStr(BoreholeGrid.Rows - 1)
		BoreholeGrid.Col = 1
		BoreholeGrid.Text = "0"
		BoreholeGrid.Col = 2
		BoreholeGrid.Text = "0"
		BoreholeGrid.Col = 3
		BoreholeGrid.Text = "0"
		sys9 = sys8
		DrawGraph()
	End Sub

	Private Sub Command8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command8.Click
		Dim i, j, r As Short
		Dim t As String
		r = BoreholeGrid.Row
		' The header row can't be deleted, and the last remaining force row is kept, so the table
		' never becomes empty.
		If r < 1 Or BoreholeGrid.Rows <= 2 Then Beep() : Exit Sub
		' Columns 1..3 of each row below r move up one row. Column 0 is not copied, so the
		' numbering stays 1..n after the last row is dropped; with rows 1..4 and r = 2, rows 3 and
		' 4 move to 2 and 3, and row 4 is removed.
		For i = r To BoreholeGrid.Rows - 2
			For j = 1 To 3
				BoreholeGrid.Row = i + 1
				BoreholeGrid.Col = j
				t = BoreholeGrid.Text
				BoreholeGrid.Row = i
				BoreholeGrid.Text = t
			Next j
		Next i
		BoreholeGrid.Rows = BoreholeGrid.Rows - 1
		sys9 = sys8
		DrawGraph()
	End Sub

	' Нейтральная ось: точка, относительно которой сумма моментов от сил P равна нулю.
	Private Sub Command9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command9.Click
		Dim i As Short
		Dim p, n, mx, my As Double
		' Sums N = ΣP, Mx = Σx·P and My = Σy·P over all force rows.
		For i = 1 To BoreholeGrid.Rows - 1
			BoreholeGrid.Row = i
			BoreholeGrid.Col = 1
			p = Val(BoreholeGrid.Text)
			n = n + p
			BoreholeGrid.Col = 2
			mx = mx + Val(BoreholeGrid.Text) * p
			BoreholeGrid.Col = 3
			my = my + Val(BoreholeGrid.Text) * p
		Next i
		' A zero sum would mean dividing by zero, so it is reported instead.
		If n = 0 Then MsgBox("Сумма сил равна нулю !", MsgBoxStyle.Exclamation, "Нейтральная ось") : Exit Sub
		' The point is the force-weighted average: P = 10 t at x = 0 and 30 t at x = 400 mm give X
		' = 12000 / 40 = 300 mm.
		MsgBox("Сумма моментов от Р равна нулю относительно точки:" & vbCrLf & "X=" & Format(mx / n, "0.000") & " мм  Y=" & Format(my / n, "0.000") & " мм" & vbCrLf & "N(т)=" & Format(n, "0.0##"), MsgBoxStyle.Information, "Нейтральная ось")
	End Sub

	' Шаг сетки графика сил, мм (0 - без сетки).
	Private Sub Command10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command10.Click
		Dim s As String
		s = InputBox("Задайте шаг сетки, мм (0 - без сетки)", "Шаг сетки", Command10.Text)
		If s = "" Then Exit Sub
		' Negative steps are ignored. This check reads the raw text, where Val stops at a comma.
		If Val(s) < 0 Then Exit Sub
		' The step is rounded to whole millimetres: "12,6" becomes 12.6 and then "13".
		Command10.Text = Format(Val(Replace(s, ",", ".")), "0")
		DrawGraph()
	End Sub

	' Продавливание от подколонника / 2-й / 3-й ступени: перерисовка плана.
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
		' CheckedChanged also fires for the option being cleared. Only the option that becomes
		' checked redraws, so each switch redraws once.
		If eventSender.Checked Then vnp33_Click()
	End Sub

	' Таблица коэффициентов использования (с АК), как Label12.
	Private Sub _Label12_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Label12_0.Click, _Label12_1.Click
		P2_Click(P2Picture, New System.EventArgs())
	End Sub

	Private Sub Label4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label4.Click
		MsgBox("Высота фундамента/Глубина заложения/Высота подбетонки (м) задаются через ""/"", например: 3/2.7/0", MsgBoxStyle.Information, "Справка")
	End Sub

	Private Sub Label6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label6.Click
		Dim Index As Short = Label6.GetIndex(eventSender)
		' Only Label6(0) shows help, using the tooltip text of Text1(4).
		If Index = 0 Then MsgBox(ToolTip1.GetToolTip(Text1(4)), MsgBoxStyle.Information, "Справка")
	End Sub

	' Подсветка надписей Label9/Label10 (как Label13).
	Private Sub Label9_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label9.MouseMove
		Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
	End Sub

	Private Sub Label10_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label10.MouseMove
		Label10.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
	End Sub

	Private Sub Label10_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.MouseLeave
		Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
		Label10.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
		Label13.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
	End Sub

	' Уход мыши с подсказок (c6..c9): надписи синие, справка скрыта, таблица слоев снова видна.
	Private Sub Frame1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Frame1.MouseMove, Frame6.MouseMove
		Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
		Label10.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
		Label13.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
		' The report is hidden only while s_R1_FileName is set, and the name is then cleared, so
		' this happens once for each shown report.
		If s_R1_FileName <> "" Then
			ReportTextBox.Visible = False
			Frame12.Visible = True
			s_R1_FileName = ""
		End If
	End Sub

	' Поля ввода марки: запятая -> точка (кроме названия), Enter - "Применить".
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Text1_0.TextChanged, _Text1_1.TextChanged, _Text1_2.TextChanged, _Text1_3.TextChanged, _Text1_4.TextChanged, _Text1_5.TextChanged, _Text1_6.TextChanged, _Text1_7.TextChanged, _Text1_8.TextChanged, _Text1_9.TextChanged, _Text1_10.TextChanged, _Text1_11.TextChanged, _Text1_12.TextChanged, _Text1_13.TextChanged, _Text1_14.TextChanged, _Text1_15.TextChanged, _Text1_16.TextChanged, _Text1_17.TextChanged, _Text1_18.TextChanged
		Dim Index As Short = Text1.GetIndex(eventSender)
		' Index 0 is the mark name, where commas are kept.
		If Index = 0 Then Exit Sub
		If InStr(Text1(Index).Text, ",") > 0 Then
			' Assigning Text raises this event again, and the second pass finds no comma. The
			' caret is then put back at the end of the text.
			Text1(Index).Text = Replace(Text1(Index).Text, ",", ".")
			Text1(Index).SelectionStart = Len(Text1(Index).Text)
		End If
		' Index 18 is the cushion thickness. It is stored for the cushion named on Command19,
		' except while Command19_Click is setting it.
		If Index = 18 And i_combo2 = 0 Then
			If Command19.Text = "Подушка 1" Then if12_gp = Val(Text1(18).Text) Else if22_gp = Val(Text1(18).Text)
		End If
	End Sub

	Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _Text1_0.KeyPress, _Text1_1.KeyPress, _Text1_2.KeyPress, _Text1_3.KeyPress, _Text1_4.KeyPress, _Text1_5.KeyPress, _Text1_6.KeyPress, _Text1_7.KeyPress, _Text1_8.KeyPress, _Text1_9.KeyPress, _Text1_10.KeyPress, _Text1_11.KeyPress, _Text1_12.KeyPress, _Text1_13.KeyPress, _Text1_14.KeyPress, _Text1_15.KeyPress, _Text1_16.KeyPress, _Text1_17.KeyPress, _Text1_18.KeyPress
		' Enter applies the mark only while editing; Handled keeps the key from reaching the box.
		If eventArgs.KeyChar = Chr(13) And Text1(1).Visible Then
			eventArgs.Handled = True
			cmdvvod_Click(InputButtons(0), New System.EventArgs())
		End If
	End Sub

	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Text1_0.Enter, _Text1_1.Enter, _Text1_2.Enter, _Text1_3.Enter, _Text1_4.Enter, _Text1_5.Enter, _Text1_6.Enter, _Text1_7.Enter, _Text1_8.Enter, _Text1_9.Enter, _Text1_10.Enter, _Text1_11.Enter, _Text1_12.Enter, _Text1_13.Enter, _Text1_14.Enter, _Text1_15.Enter, _Text1_16.Enter, _Text1_17.Enter, _Text1_18.Enter
		Dim Index As Short = Text1.GetIndex(eventSender)
		' Focus selects all text, so typing replaces the old value.
		Text1(Index).SelectAll()
	End Sub

	Private Sub Text6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Text6_0.TextChanged, _Text6_1.TextChanged, _Text6_2.TextChanged, _Text6_3.TextChanged, _Text6_4.TextChanged, _Text6_5.TextChanged, _Text6_6.TextChanged, _Text6_7.TextChanged
		Dim Index As Short = Text6.GetIndex(eventSender)
		' All Text6 fields follow the same comma-to-dot rule as Text1.
		If InStr(Text6(Index).Text, ",") > 0 Then
			Text6(Index).Text = Replace(Text6(Index).Text, ",", ".")
			Text6(Index).SelectionStart = Len(Text6(Index).Text)
		End If
	End Sub

	' Ответный ключ (Frame8): проверка ключа в программе отсутствует - ключ не принимается.
	Private Sub Command29_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command29.Click
		' With blank input Frame8 stays open; otherwise the message is shown and Frame8 is hidden.
		If Trim(Text15.Text) = "" Then MsgBox("Введите ответный ключ !", MsgBoxStyle.Exclamation, "Ключ") : Exit Sub
		MsgBox("Ответный ключ не принят. Программа не зарегистрирована.", MsgBoxStyle.Critical, "Ключ")
		Frame8.Visible = False
	End Sub

	Private Sub Text15_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text15.KeyPress
		If eventArgs.KeyChar = Chr(13) Then eventArgs.Handled = True : Command29_Click(Command29, New System.EventArgs())
	End Sub

	' Информация о лицензии и напоминание об окончании (b_licenz_napomin, fnd_sys.sys).
	Private Sub m_info_lic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_info_lic.Click
		Dim s As String
		' A visible KeyMenuItem is taken as the unregistered state.
		If KeyMenuItem.Visible Then
			MsgBox("Программа не зарегистрирована.", MsgBoxStyle.Information, "Лицензия")
			Exit Sub
		End If
		' b_licenz_napomin1 chooses the text: when it is set, the end date is shown in short date
		' form; otherwise the unlimited-term text is shown.
		If b_licenz_napomin1 Then s = "Лицензия действует до " & d_licenz_napomin.ToString("d") Else s = "Лицензия без ограничения срока действия."
		If b_licenz_napomin1 Then
			' The answer sets b_licenz_napomin, the flag that Fund_Load reads from fnd_sys.sys.
			If MsgBox(s & vbCrLf & "Напоминать об окончании лицензии при запуске программы ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Лицензия") = MsgBoxResult.Yes Then b_licenz_napomin = True Else b_licenz_napomin = False
		Else
			MsgBox(s, MsgBoxStyle.Information, "Лицензия")
		End If
	End Sub

	' 0 - рабочая папка занята (файл zag), 1 - запрос номера ключа, 2 - конец ожидания DWG Конструктора.
	Private Sub Timer12_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Timer12_0.Tick, _Timer12_1.Tick, _Timer12_2.Tick
		Dim Index As Short = Timer12.GetIndex(eventSender)
		' Each timer is stopped first, so it acts once each time it is enabled.
		Timer12(Index).Enabled = False
		Select Case Index
			Case 0
				MsgBox("Рабочая папка программы " & stempdir_ & " используется другой копией программы !", MsgBoxStyle.Exclamation, "Сообщение")
			Case 1
				' The entered number goes to _keyNumber, and _pendingInput is set to "1".
				_keyNumber = InputBox("Введите номер ключа (лицензии)", "Ключ", "")
				_pendingInput = "1"
			Case 2
				itimer15 = 0
		End Select
	End Sub

	' Для всех незаблокированных марок: тип сооружения текущей марки.
	Private Sub m_tip_soor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_tip_soor.Click
		Dim i As Short
		If _selectedIndex <= 0 Or Text1(1).Visible Then MsgBox("Не выбрана марка !", MsgBoxStyle.Information, "Сообщение") : Exit Sub
		sys9 = sys8
		For i = 1 To kk
			' A row changes only if it is unlocked (f(,122) <> 1) and neither it nor the current
			' mark has type 11 in f(,37); when the current mark is type 11, nothing changes. Row
			' _selectedIndex itself passes and only has its results reset.
			If f(i, 122) <> 1 And f(i, 37) <> 11 And f(_selectedIndex, 37) <> 11 Then
				f(i, 37) = f(_selectedIndex, 37)
				ResetResults(i)
			End If
		Next i
		pocaz()
	End Sub

	' Для незаблокированных марок: A,B мин - минимальные и снятие заданной плиты (f(,30)=2).
	Private Sub m_fix_no_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_fix_no.Click
		Dim i As Short
		sys9 = sys8
		For i = 1 To kk
			If f(i, 122) <> 1 Then
				' минимум - подколонник со смещением (как в Label13_Click)
				f(i, 2) = (f(i, 19) + f(i, 21)) / 1000
				f(i, 1) = (f(i, 20) + f(i, 22)) / 1000
				' A plate fixed with f(,30) = 2 is released; other f(,30) values stay.
				If f(i, 30) = 2 Then f(i, 30) = 0
				ResetResults(i)
			End If
		Next i
		pocaz()
	End Sub

	Private Sub m_unblock_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_unblock.Click
		Dim i As Short
		sys9 = sys8
		For i = 1 To kk
			' Only unlocked rows with f(,30) = 2 change, and only those rows have their results
			' reset.
			If f(i, 122) <> 1 And f(i, 30) = 2 Then
				f(i, 30) = 0
				ResetResults(i)
			End If
		Next i
		pocaz()
	End Sub

	' Минимальная высота нижней ступени марки f(,57), мм (новая марка - 300) - из меню "Минимальная высота нижней ступени".
	Private Sub m_stupen_h1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_stupen_h1.Click
		Dim i As Short
		sys9 = sys8
		For i = 1 To kk
			If f(i, 122) <> 1 Then
				' The value is the leading number of LabelMenu's text, which MenuValue_Click keeps
				' there: "300 - ..." gives 300.
				f(i, 57) = Val(LabelMenu.Text)
				ResetResults(i)
			End If
		Next i
		pocaz()
	End Sub

End Class
