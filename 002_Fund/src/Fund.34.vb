' Manages fixing of foundation marks, the concrete class and sub-base menus, the backup count and
' the restore-from-backup menu on the Fund form. The handlers share the per-mark table f(mark,
' column) for marks 1 to kk and the current mark _selectedIndex. Column 122 is the fixed flag, and
' columns 123–126 hold the values that fixing overwrites, so releasing can put them back. A
' recalculation is started by calling Command5_Click with _recalcFromCode set to 1 and reset to 0
' afterwards. Concrete values are written into menu texts with a period separator and read back
' with Val. The backup items list the .fu0–.fu9 files next to SaveFilePath, and choosing one loads
' it through _nfi1_2_Click.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Fixing a mark requires this item to be checked, unless the mark is already fixed.
	''' </summary>
	Public WithEvents deded As System.Windows.Forms.ToolStripMenuItem
	
	Private Sub Button4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button4.Click
		' Index 0 means no mark is selected, so there is nothing to fix or release.
		If _selectedIndex = 0 Then
			Beep()
			Exit Sub
		End If
		' A visible Text1(1) marks edit mode, and fixing is refused there because it rewrites
		' input columns.
		If Text1(1).Visible = True Then
			MsgBox("Недоступно в режиме редактирования !", MsgBoxStyle.Exclamation, "Фиксация марки")
			Exit Sub
		End If
		' Each check below also tests f(,122) = 0, so a fixed mark can always be released even
		' when its results no longer pass.
		If f(_selectedIndex, 13) <= -30000 And f(_selectedIndex, 122) = 0 Then
			MsgBox("По марке получены неудовлетворительные результаты размеров подошвы !", MsgBoxStyle.Exclamation, "Фиксация марки")
			Exit Sub
		End If
		If f(_selectedIndex, 119) <> 3 And f(_selectedIndex, 122) = 0 Then
			MsgBox("Для фиксации марки необходимо выполнить все расчеты, включая расчет армирования (команда ПОДКОЛОННИК) !", MsgBoxStyle.Exclamation, "Фиксация марки")
			Exit Sub
		End If
		' A red colour code in column 1 or 2 of likisp flags a failed check for the mark, and
		' fixing is refused while the mark is unfixed.
		If (likisp(_selectedIndex, 2) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red) Or likisp(_selectedIndex, 1) = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Red)) And f(_selectedIndex, 122) = 0 Then
			MsgBox("По марке получены неудовлетворительные результаты расчета !", MsgBoxStyle.Exclamation, "Фиксация марки")
			Exit Sub
		End If
		If deded.Checked = False And f(_selectedIndex, 122) = 0 Then
			MsgBox("Для фиксации марки необходимо в меню ДОПОЛНИТЕЛЬНО включить расчет с учетом всех комбинаций по марке и выполнить пересчет !", MsgBoxStyle.Exclamation, "Фиксация марки")
			Exit Sub
		End If
		Dim i As Short
		' Fixing branch: columns 1, 2, 30 and 17 are saved to 123–126 before being overwritten,
		' and the release branch restores them from there.
		If f(_selectedIndex, 122) = 0 Then
			f(_selectedIndex, 123) = f(_selectedIndex, 1)
			f(_selectedIndex, 124) = f(_selectedIndex, 2)
			f(_selectedIndex, 125) = f(_selectedIndex, 30)
			' The input sizes in columns 1 and 2 take the result values from columns 13 and 14, so
			' the recalculation runs on those results.
			f(_selectedIndex, 1) = f(_selectedIndex, 13)
			f(_selectedIndex, 2) = f(_selectedIndex, 14)
			f(_selectedIndex, 126) = f(_selectedIndex, 17)
			' When column 30 is not 2, option 2 is checked and the first action button's handler
			' runs before the recalculation.
			If f(_selectedIndex, 30) <> 2 Then
				Check1(2).Checked = True
				lkjdie_Click(ActionButtons.Item(0), New System.EventArgs())
			End If
			' The fixed flag is set only after Command5_Click returns, so the recalculation itself
			' still sees the mark as unfixed.
			_checkIndex = 0
			_recalcFromCode = 1
			Command5_Click(Command5, New System.EventArgs())
			_recalcFromCode = 0
			f(_selectedIndex, 122) = 1
		Else
			' Release branch: the flag is cleared first, then sizes, the Check1 option and column
			' 17 come back from the saved columns.
			f(_selectedIndex, 122) = 0
			f(_selectedIndex, 1) = f(_selectedIndex, 123)
			f(_selectedIndex, 2) = f(_selectedIndex, 124)
			If f(_selectedIndex, 125) <> 2 Then
				Check1(0).Checked = True
			End If
			f(_selectedIndex, 17) = f(_selectedIndex, 126)
			' _checkIndex is the saved column 17 minus one, wrapping to 3. For example, 2 gives 1
			' and 0 gives 3.
			_checkIndex = Int(f(_selectedIndex, 17))
			_checkIndex = _checkIndex - 1
			If _checkIndex = -1 Then
				_checkIndex = 3
			End If
			_recalcFromCode = 1
			Command5_Click(Command5, New System.EventArgs())
			_recalcFromCode = 0
		End If
		Dim ifl As Short
		ifl = 0
		' The flag and both sizes are copied to every mark with the same name. Column 17 and the
		' saved columns 123–126 are not copied.
		For i = 1 To kk
			If sname(i) = sname(_selectedIndex) Then
				f(i, 122) = f(_selectedIndex, 122)
				ifl = 1
				f(i, 1) = f(_selectedIndex, 1)
				f(i, 2) = f(_selectedIndex, 2)
			Else
				' The loop stops at the first non-matching name after a match, so only one
				' contiguous run of same-named marks is updated.
				If ifl = 1 Then Exit For
			End If
		Next 
		pocaz()
	End Sub
	
	''' <summary>
	''' Releases every fixed mark. Only the current mark also gets its Check1 option restored and a
	''' recalculation; the others just get their saved values back.
	''' </summary>
	Private Sub m_zam_und_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ZamUndItem.Click
		If _selectedIndex <= 0 Then Exit Sub
		Dim i, tket As Short
		' Style 36 is a Yes/No box with a question icon, and a return of 7 means No.
		tket = MsgBox("Отменить блокировку редактирования исходных данных всех марок ?", 36, "Фиксация марок")
		If tket = 7 Then Exit Sub
		For i = 1 To kk
			If f(i, 122) = 1 Then
				f(i, 122) = 0
				f(i, 1) = f(i, 123)
				f(i, 2) = f(i, 124)
				f(i, 17) = f(i, 126)
				If i = _selectedIndex Then
					If f(i, 125) <> 2 Then
						Check1(0).Checked = True
					End If
					_checkIndex = Int(f(_selectedIndex, 17))
					_checkIndex = _checkIndex - 1
					If _checkIndex = -1 Then
						_checkIndex = 3
					End If
					_recalcFromCode = 1
					Command5_Click(Command5, New System.EventArgs())
					_recalcFromCode = 0
				End If
			End If
		Next 
		pocaz()
	End Sub
	
	Private Sub m_redpaket_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_redpaket.Click
		' b_table is set before the handler runs so that bt2_Click can act on it.
		b_table = True
		bt2_Click(SecondPanelButton, New System.EventArgs())
	End Sub
	
	Private Sub VS1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles MarkScrollBar.Scroll
		' The scroll bar's new position goes straight to MarkaSverhu.
		MarkaSverhu(eventArgs.NewValue)
	End Sub
	Private Sub m_seism_fkor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_seism_fkor.Click
		' Toggles the check. Only unchecking also copies sys8 into sys9.
		If m_seism_fkor.Checked = True Then
			sys9 = sys8
			m_seism_fkor.Checked = False
		Else
			m_seism_fkor.Checked = True
		End If
	End Sub
	
	Private Sub _Label21_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Label21_1.Click
		
	End Sub
	''' <summary>
	''' Refreshes the concrete class and sub-base menu items from the stored values of the current
	''' mark.
	''' </summary>
	Private Sub jsdhfu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles JsdhfuMenuItem.Click
		If _selectedIndex <= 0 Then Exit Sub
		Dim i As Short
		For i = 1 To 16
			' Exactly one grade item is checked, the one equal to column 129. If the stored index
			' is outside 1–16, none is checked.
			If CShort(f(_selectedIndex, 129)) = i Then
				GradeMenuItems(i).Checked = True
			Else
				GradeMenuItems(i).Checked = False
			End If
		Next 
		RbLabelItem.Text = Format(f(_selectedIndex, 130), "0.00") & " - Rb(т/м2)"
		RbtLabelItem.Text = Format(f(_selectedIndex, 131), "0.00") & " - Rbt(т/м2)"
		DcsdMenuItem.Text = Format(f(_selectedIndex, 132), "0.00") & " - Rb,ser(т/м2)"
		DcreMenuItem.Text = Format(f(_selectedIndex, 133), "0.00") & " - Rbt,ser(т/м2)"
		ModulusMenuItems(1).Text = Format(f(_selectedIndex, 134), "0") & " - Eb(т/м2)"
		' Format uses the current culture's decimal separator, so commas are changed to periods.
		' Val only reads periods, and the texts are parsed back with Val.
		ModulusMenuItems(3).Text = Replace(Format(f(_selectedIndex, 83), "0.0##"), ",", ".") & " т/м3 - объемный вес материала подбетонки"
		ModulusMenuItems(4).Text = Format(f(_selectedIndex, 84), "0") & " мм - отступ края подбетонки от края подошвы фундамента"
		RbLabelItem.Text = Replace(RbLabelItem.Text, ",", ".")
		RbtLabelItem.Text = Replace(RbtLabelItem.Text, ",", ".")
		DcsdMenuItem.Text = Replace(DcsdMenuItem.Text, ",", ".")
		DcreMenuItem.Text = Replace(DcreMenuItem.Text, ",", ".")
		
	End Sub

	' Класс бетона текущей марки (В2.5 ... В60): Rb и Rbt с yb1 = 0.9, Rb,ser, Rbt,ser и Eb, МПа
	' (СП 63.13330.2018 табл. 6.7, 6.8, 6.11; классы ниже В10 и В12.5 - СНиП 2.03.01-84 табл. 12, 13, 18),
	' в т/м2 (1 МПа = 1000/9.81 т/м2). Без марки класс задается в меню для первой марки.
	Private Sub GradeMenuItems_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GradeMenuItems.Click
		' The tables are indexed by the menu item index 1–16. Element 0 is a zero placeholder.
		Dim Index As Short = GradeMenuItems.GetIndex(eventSender)
		Dim rb() As Single = {0, 1.5, 2.1, 2.8, 4.5, 6, 7.5, 8.5, 11.5, 14.5, 17, 19.5, 22, 25, 27.5, 30, 33}
		Dim rbt() As Single = {0, 0.2, 0.26, 0.37, 0.48, 0.56, 0.66, 0.75, 0.9, 1.05, 1.15, 1.3, 1.4, 1.5, 1.6, 1.7, 1.8}
		Dim rbser() As Single = {0, 1.9, 2.7, 3.5, 5.5, 7.5, 9.5, 11, 15, 18.5, 22, 25.5, 29, 32, 36, 39.5, 43}
		Dim rbtser() As Single = {0, 0.29, 0.39, 0.55, 0.7, 0.85, 1, 1.1, 1.35, 1.55, 1.75, 1.95, 2.1, 2.25, 2.45, 2.6, 2.75}
		Dim eb() As Single = {0, 8000, 9500, 13000, 16000, 19000, 21000, 24000, 27500, 30000, 32500, 34500, 36000, 37000, 38000, 39000, 39500}
		Dim t As Single = 1000 / 9.81
		Dim i As Short
		For i = 1 To 16
			' Only the clicked grade stays checked.
			GradeMenuItems(i).Checked = (i = Index)
		Next
		' Rb and Rbt get the factor 0.9 and the t/m² conversion. For example, a table value of 1.5
		' becomes 1.5 × 0.9 × 101.94 ≈ 137.61, shown as "137.61 - Rb(т/м2)".
		RbLabelItem.Text = Replace(Format(rb(Index) * 0.9 * t, "0.00"), ",", ".") & " - Rb(т/м2)"
		RbtLabelItem.Text = Replace(Format(rbt(Index) * 0.9 * t, "0.00"), ",", ".") & " - Rbt(т/м2)"
		DcsdMenuItem.Text = Replace(Format(rbser(Index) * t, "0.00"), ",", ".") & " - Rb,ser(т/м2)"
		DcreMenuItem.Text = Replace(Format(rbtser(Index) * t, "0.00"), ",", ".") & " - Rbt,ser(т/м2)"
		ModulusMenuItems(1).Text = Format(eb(Index) * t, "0") & " - Eb(т/м2)"
		' With no valid current mark, only the menu texts change and nothing is stored.
		If _selectedIndex <= 0 Or _selectedIndex > kk Then Exit Sub
		f(_selectedIndex, 129) = Index
		' Val reads the leading number of each menu text, so the stored values carry the shown
		' rounding: two decimals, and whole numbers for Eb.
		f(_selectedIndex, 130) = Val(RbLabelItem.Text)
		f(_selectedIndex, 131) = Val(RbtLabelItem.Text)
		f(_selectedIndex, 132) = Val(DcsdMenuItem.Text)
		f(_selectedIndex, 133) = Val(DcreMenuItem.Text)
		f(_selectedIndex, 134) = Val(ModulusMenuItems(1).Text)
		' After storing, chod recomputes and pocaz redraws the display.
		chod()
		pocaz()
	End Sub

	' Подбетонка текущей марки: объемный вес материала f(,83), т/м3 (пункт 3) и отступ ее края
	' от края подошвы f(,84), мм (пункт 4).
	Private Sub ModulusMenuItems_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ModulusMenuItems.Click
		Dim Index As Short = ModulusMenuItems.GetIndex(eventSender)
		Dim s As String
		' Items 1 and 2 only display values and are not edited here.
		If Index < 3 Then Exit Sub
		If _selectedIndex <= 0 Or _selectedIndex > kk Then Beep() : Exit Sub
		' A fixed mark's inputs are locked, so zamoroz is called instead of editing.
		If f(_selectedIndex, 122) = 1 Then zamoroz() : Exit Sub
		If Index = 3 Then
			s = InputBox("Задайте объемный вес материала подбетонки, т/м3", "Подбетонка", Str(f(_selectedIndex, 83)))
		Else
			s = InputBox("Задайте отступ края подбетонки от края подошвы фундамента, мм", "Подбетонка", Str(f(_selectedIndex, 84)))
		End If
		' The comma is changed to a period so that Val accepts either separator.
		s = Replace(s, ",", ".")
		' An empty result (for example, from Cancel) leaves the value unchanged.
		If s = "" Then Exit Sub
		' Negative values are rejected. Zero is accepted, and so is non-numeric text, because Val
		' returns 0 for it.
		If Val(s) < 0 Then MsgBox("Некорректное значение", MsgBoxStyle.Critical, "Подбетонка") : Exit Sub
		If Index = 3 Then f(_selectedIndex, 83) = Val(s) Else f(_selectedIndex, 84) = Val(s)
		chod()
		' Calling jsdhfu_Click rewrites the menu texts so the edited value shows.
		jsdhfu_Click(JsdhfuMenuItem, New System.EventArgs())
		pocaz()
	End Sub
	
	Private Sub m_klass_betona_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_klass_betona.Click
		Dim tket As Short
		Dim i As Short
		If kk <= 0 Then
			MsgBox("Не заданы марки.", MsgBoxStyle.Critical, "Класс бетона")
			Exit Sub
		End If
		If _selectedIndex <= 0 Or _selectedIndex > kk Then
			MsgBox("Не выбрана текущая марка", MsgBoxStyle.Critical, "Класс бетона")
			Exit Sub
		End If
		tket = MsgBox("Присвоить всем маркам характеристики бетона по текущей марке " & sname(_selectedIndex) & "?", 36, "Класс бетона")
		If tket = 7 Then
			Exit Sub
		End If
		' Copies grade index and the five strengths to every mark, fixed ones included. Sub-base
		' columns 83 and 84 are left alone, and no recalculation is started.
		For i = 1 To kk
			f(i, 129) = f(_selectedIndex, 129)
			f(i, 130) = f(_selectedIndex, 130)
			f(i, 131) = f(_selectedIndex, 131)
			f(i, 132) = f(_selectedIndex, 132)
			f(i, 133) = f(_selectedIndex, 133)
			f(i, 134) = f(_selectedIndex, 134)
		Next 
		MsgBox("Присвоение выполнено.", MsgBoxStyle.Information, "Класс бетона")
	End Sub
	
	Private Sub rezrv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BackupCountItem.Click
		Dim ss As String
		ss = InputBox("Задайте количество резервных копирований (не менее 1). Перед сохранением текущего файла он будет копироваться в файл с расширениями от fu1 до fu9. В файле с расширением sv0 всегда хранится копия результатов работы за прошедший период.", "Резервное копирование") 'Запрос числа резервных копий при сохранении
		' The input is rounded to a whole number. Only 1–9 are applied, and values above 9 change
		' nothing.
		ss = Format(Val(ss), "0")
		If Val(ss) <= 0 Or Val(ss) > 9 Then
			If Val(ss) <= 0 Then
				BackupCountItem.Text = ss & "1 - количество резервных копирований при сохранении файлов с расчетом (*.fu#)"
			End If
		Else
			sys9 = sys8
			BackupCountItem.Text = ss & " - количество резервных копирований при сохранении файлов с расчетом (*.fu#)"
			' Val reads the leading count from the menu text that was just built.
			irezerv = Val(BackupCountItem.Text) 'Определение количества резервных копий
			On Error GoTo L0
			' The count text is saved to fd_copy_rezerv.txt in stempdir_common through file number
			' 11. Any error there is shown by its description.
			FileOpen(11, stempdir_common & "fd_copy_rezerv.txt", OpenMode.Output)
			WriteLine(11, BackupCountItem.Text)
			FileClose(11)
			Exit Sub
L0: 
			MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Ошибка")
		End If
	End Sub
	
	Private Sub m_save_r0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_save_r0.Click
		Dim tket As Short
		Dim s As String
		' The path is the text after "] ". For "[t] p.fu1", length 9, InStr gives 3, and Right
		' takes 9 − 3 − 1 = 5 characters, which gives "p.fu1".
		s = VB.Right(m_save_r0.Text, Len(m_save_r0.Text) - InStr(m_save_r0.Text, "] ") - 1)
		tket = MsgBox("Загрузить резервную копию " & s & "?", 36, "Резервное копирование")
		If tket = 7 Then Exit Sub
		' The chosen path is placed in _selectedBackupFile for the load handler and cleared right
		' after it returns.
		_selectedBackupFile = s
		_nfi1_2_Click(Nfi1Item2, New System.EventArgs())
		' SaveFilePath is emptied after loading, so the backup list shows only empty items until a
		' file path is set again.
		SaveFilePath = ""
		_selectedBackupFile = ""
	End Sub
	
	''' <summary>
	''' Same steps as m_save_r0_Click, for the .fu1 item.
	''' </summary>
	Private Sub m_save_r1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_save_r1.Click
		Dim tket As Short
		Dim s As String
		s = VB.Right(m_save_r1.Text, Len(m_save_r1.Text) - InStr(m_save_r1.Text, "] ") - 1)
		tket = MsgBox("Загрузить резервную копию " & s & "?", 36, "Резервное копирование")
		If tket = 7 Then Exit Sub
		_selectedBackupFile = s
		_nfi1_2_Click(Nfi1Item2, New System.EventArgs())
		SaveFilePath = ""
		_selectedBackupFile = ""
	End Sub
	
	Private Sub m_save_r2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_save_r2.Click
		Dim tket As Short
		Dim s As String
		s = VB.Right(m_save_r2.Text, Len(m_save_r2.Text) - InStr(m_save_r2.Text, "] ") - 1)
		tket = MsgBox("Загрузить резервную копию " & s & "?", 36, "Резервное копирование")
		If tket = 7 Then Exit Sub
		_selectedBackupFile = s
		_nfi1_2_Click(Nfi1Item2, New System.EventArgs())
		SaveFilePath = ""
		_selectedBackupFile = ""
	End Sub
	
	Private Sub m_save_r3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_save_r3.Click
		Dim tket As Short
		Dim s As String
		s = VB.Right(m_save_r3.Text, Len(m_save_r3.Text) - InStr(m_save_r3.Text, "] ") - 1)
		tket = MsgBox("Загрузить резервную копию " & s & "?", 36, "Резервное копирование")
		If tket = 7 Then Exit Sub
		_selectedBackupFile = s
		_nfi1_2_Click(Nfi1Item2, New System.EventArgs())
		SaveFilePath = ""
		_selectedBackupFile = ""
	End Sub
	
	Private Sub m_save_r4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_save_r4.Click
		Dim tket As Short
		Dim s As String
		s = VB.Right(m_save_r4.Text, Len(m_save_r4.Text) - InStr(m_save_r4.Text, "] ") - 1)
		tket = MsgBox("Загрузить резервную копию " & s & "?", 36, "Резервное копирование")
		If tket = 7 Then Exit Sub
		_selectedBackupFile = s
		_nfi1_2_Click(Nfi1Item2, New System.EventArgs())
		SaveFilePath = ""
		_selectedBackupFile = ""
	End Sub
	
	Private Sub m_save_r5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_save_r5.Click
		Dim tket As Short
		Dim s As String
		s = VB.Right(m_save_r5.Text, Len(m_save_r5.Text) - InStr(m_save_r5.Text, "] ") - 1)
		tket = MsgBox("Загрузить резервную копию " & s & "?", 36, "Резервное копирование")
		If tket = 7 Then Exit Sub
		_selectedBackupFile = s
		_nfi1_2_Click(Nfi1Item2, New System.EventArgs())
		SaveFilePath = ""
		_selectedBackupFile = ""
	End Sub
	
	Private Sub m_save_r6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_save_r6.Click
		Dim tket As Short
		Dim s As String
		s = VB.Right(m_save_r6.Text, Len(m_save_r6.Text) - InStr(m_save_r6.Text, "] ") - 1)
		tket = MsgBox("Загрузить резервную копию " & s & "?", 36, "Резервное копирование")
		If tket = 7 Then Exit Sub
		_selectedBackupFile = s
		_nfi1_2_Click(Nfi1Item2, New System.EventArgs())
		SaveFilePath = ""
		_selectedBackupFile = ""
	End Sub
	
	Private Sub m_save_r7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_save_r7.Click
		Dim tket As Short
		Dim s As String
		s = VB.Right(m_save_r7.Text, Len(m_save_r7.Text) - InStr(m_save_r7.Text, "] ") - 1)
		tket = MsgBox("Загрузить резервную копию " & s & "?", 36, "Резервное копирование")
		If tket = 7 Then Exit Sub
		_selectedBackupFile = s
		_nfi1_2_Click(Nfi1Item2, New System.EventArgs())
		SaveFilePath = ""
		_selectedBackupFile = ""
	End Sub
	
	Private Sub m_save_r8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_save_r8.Click
		Dim tket As Short
		Dim s As String
		s = VB.Right(m_save_r8.Text, Len(m_save_r8.Text) - InStr(m_save_r8.Text, "] ") - 1)
		tket = MsgBox("Загрузить резервную копию " & s & "?", 36, "Резервное копирование")
		If tket = 7 Then Exit Sub
		_selectedBackupFile = s
		_nfi1_2_Click(Nfi1Item2, New System.EventArgs())
		SaveFilePath = ""
		_selectedBackupFile = ""
	End Sub
	
	''' <summary>
	''' Same steps as m_save_r0_Click, for the .fu9 item.
	''' </summary>
	Private Sub m_save_r9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_save_r9.Click
		Dim tket As Short
		Dim s As String
		s = VB.Right(m_save_r9.Text, Len(m_save_r9.Text) - InStr(m_save_r9.Text, "] ") - 1)
		tket = MsgBox("Загрузить резервную копию " & s & "?", 36, "Резервное копирование")
		If tket = 7 Then Exit Sub
		_selectedBackupFile = s
		_nfi1_2_Click(Nfi1Item2, New System.EventArgs())
		SaveFilePath = ""
		_selectedBackupFile = ""
	End Sub
	
	''' <summary>
	''' Rebuilds the ten backup items each time the menu opens. Each item starts as disabled "Пусто"
	''' and is enabled only if its file exists.
	''' </summary>
	Private Sub m_save_rezerv_DropDownOpening(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_save_rezerv.DropDownOpening
		m_save_r0.Text = "Пусто"
		m_save_r1.Text = "Пусто"
		m_save_r2.Text = "Пусто"
		m_save_r3.Text = "Пусто"
		m_save_r4.Text = "Пусто"
		m_save_r5.Text = "Пусто"
		m_save_r6.Text = "Пусто"
		m_save_r7.Text = "Пусто"
		m_save_r8.Text = "Пусто"
		m_save_r9.Text = "Пусто"
		
		m_save_r0.Enabled = False
		m_save_r1.Enabled = False
		m_save_r2.Enabled = False
		m_save_r3.Enabled = False
		m_save_r4.Enabled = False
		m_save_r5.Enabled = False
		m_save_r6.Enabled = False
		m_save_r7.Enabled = False
		m_save_r8.Enabled = False
		m_save_r9.Enabled = False
		' With no current file path there is nothing to list, so every item stays disabled.
		If SaveFilePath = "" Then
			Exit Sub
		End If
		Dim s As String
		' The last four characters of SaveFilePath, taken as the extension with its dot, are
		' replaced by .fu0–.fu9. For example, "calc.xyz" is probed as "calc.fu0".
		If File.Exists(VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu0") Then
			s = VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu0"
			' The last write time goes in brackets before the path, and m_save_r0_Click later cuts
			' the text at "] ".
			s = "[" & CStr(File.GetLastWriteTime(s)) & "] " & s
			m_save_r0.Text = s
			m_save_r0.Enabled = True
		End If
		If File.Exists(VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu1") Then
			s = VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu1"
			s = "[" & CStr(File.GetLastWriteTime(s)) & "] " & s
			m_save_r1.Text = s
			m_save_r1.Enabled = True
		End If
		If File.Exists(VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu2") Then
			s = VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu2"
			s = "[" & CStr(File.GetLastWriteTime(s)) & "] " & s
			m_save_r2.Text = s
			m_save_r2.Enabled = True
		End If
		If File.Exists(VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu3") Then
			s = VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu3"
			s = "[" & CStr(File.GetLastWriteTime(s)) & "] " & s
			m_save_r3.Text = s
			m_save_r3.Enabled = True
		End If
		If File.Exists(VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu4") Then
			s = VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu4"
			s = "[" & CStr(File.GetLastWriteTime(s)) & "] " & s
			m_save_r4.Text = s
			m_save_r4.Enabled = True
		End If
		If File.Exists(VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu5") Then
			s = VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu5"
			s = "[" & CStr(File.GetLastWriteTime(s)) & "] " & s
			m_save_r5.Text = s
			m_save_r5.Enabled = True
		End If
		If File.Exists(VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu6") Then
			s = VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu6"
			s = "[" & CStr(File.GetLastWriteTime(s)) & "] " & s
			m_save_r6.Text = s
			m_save_r6.Enabled = True
		End If
		If File.Exists(VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu7") Then
			s = VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu7"
			s = "[" & CStr(File.GetLastWriteTime(s)) & "] " & s
			m_save_r7.Text = s
			m_save_r7.Enabled = True
		End If
		If File.Exists(VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu8") Then
			s = VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu8"
			s = "[" & CStr(File.GetLastWriteTime(s)) & "] " & s
			m_save_r8.Text = s
			m_save_r8.Enabled = True
		End If
		If File.Exists(VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu9") Then
			s = VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu9"
			s = "[" & CStr(File.GetLastWriteTime(s)) & "] " & s
			m_save_r9.Text = s
			m_save_r9.Enabled = True
		End If
	End Sub
End Class
