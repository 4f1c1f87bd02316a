Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class skvaj
	Inherits System.Windows.Forms.Form

	' Рисунок текущей скважины (HeaderPicture), рисует ris
	Dim Graf As Graphics

	Private Sub skvaj_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		HeaderPicture.Image = New Bitmap(Math.Max(HeaderPicture.Width, 1), Math.Max(HeaderPicture.Height, 1))
		Graf = Graphics.FromImage(HeaderPicture.Image)
		Graf.Clear(System.Drawing.Color.White)
		' Справка по УГВ (Label29) - метка создается дизайнером
		Dim c() As Control = Me.Controls.Find("Label29", True)
		If c.Length > 0 Then AddHandler c(0).Click, AddressOf Label29_Click
		IsInitializing = True
	End Sub

	''' <summary>
	''' Closing only hides the form unless Fund.ReportTextBox holds "exit"; Fund is given back and
	''' redraws (Text5 = "1"), and the next showing refreshes the tables again.
	''' </summary>
	Private Sub skvaj_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		If Fund.ReportTextBox.Text <> "exit" Then
			e.Cancel = True
			Me.Visible = False
			i_act = False
			Text5.Text = "1"
			Fund.Enabled = True
			Fund.Activate()
		End If
	End Sub

	Private Sub Label17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label17.Click
		Label17x_Click()
	End Sub

	''' <summary>
	''' promerz waits on b_skv: it picks the foundation row in DetailGrid4 and starts Timer1, which
	''' draws the borehole with that foundation into HeaderPicture and clears b_skv.
	''' </summary>
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		Timer1.Enabled = False
		ris()
		b_skv = False
	End Sub

	' Глубина сезонного промерзания для текущей скважины
	Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
		Me.Enabled = False
		promerz.Show()
		promerz.Activate()
	End Sub

	' Тип грунта из списка записывается в колонку 9 выбранного слоя (номер в списке с 1)
	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		Dim mscol As Short
		If _selectedOption4 = 1 Or Not IsInitializing Then Exit Sub
		If List1.SelectedIndex < 0 Or DetailGrid1.Row <= 0 Or DetailGrid1.Row >= DetailGrid1.Rows - 1 Then Exit Sub
		mscol = DetailGrid1.Col
		DetailGrid1.Col = 9
		DetailGrid1.Text = Str(List1.SelectedIndex + 1)
		DetailGrid1.Col = mscol
		b_contr_skvaj = True
		ms1_ms6()
		Text4.Text = "0"
		ris()
	End Sub

	' Флажок "Грунтовые воды": меняет проверку данных и рисунок
	Private Sub Check4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check4.CheckStateChanged
		If Not IsInitializing Then Exit Sub
		b_contr_skvaj = True
		Text4.Text = "0"
		ris()
	End Sub

	' Тип просадочности текущей скважины: знак количества строк в nskv(row, 1) (Option2 - минус)
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged, Option2.CheckedChanged
		If Not IsInitializing Or Not eventSender.Checked Then Exit Sub
		If BoreholeGrid.Row < 1 Or BoreholeGrid.Row > BoreholeGrid.Rows - 2 Then Exit Sub
		If Option2.Checked Then
			nskv(BoreholeGrid.Row, 1) = -System.Math.Abs(nskv(BoreholeGrid.Row, 1))
		Else
			nskv(BoreholeGrid.Row, 1) = System.Math.Abs(nskv(BoreholeGrid.Row, 1))
		End If
		b_contr_skvaj = True
		Text4.Text = "0"
	End Sub

	' Количество глубин по просадке: Enter или уход из поля дает таблице просадки столько
	' пронумерованных строк, оставшиеся строки сохраняют свои значения
	Private Sub Text3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.Leave
		Dim i, n As Short
		n = Val(Text3.Text)
		If n < 0 Or n = BoreholeSummaryGrid.Rows - 1 Then Exit Sub
		BoreholeSummaryGrid.Rows = n + 1
		BoreholeSummaryGrid.Col = 0
		For i = 1 To n
			BoreholeSummaryGrid.Row = i
			BoreholeSummaryGrid.Text = Str(i)
		Next i
		b_contr_skvaj = True
		ms2_ms7()
		checking()
		pris()
		ms_color()
		Text4.Text = "0"
		ris()
	End Sub

	Private Sub Text3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
		If eventArgs.KeyChar = Chr(13) Then Text3_Leave(Text3, New System.EventArgs())
	End Sub

	' BackupGrid (MS6) и BoreholeDetailGrid (MS7) стоят на месте MS1 и MS2 и правятся через них
	Private Sub MS6_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BackupGrid.ClickEvent
		DetailGrid1.Row = BackupGrid.Row
		DetailGrid1.Col = BackupGrid.Col
		MS1_ClickEvent(DetailGrid1, New System.EventArgs())
	End Sub

	Private Sub MS6_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BackupGrid.DblClick
		DetailGrid1.Row = BackupGrid.Row
		DetailGrid1.Col = BackupGrid.Col
		MS1_dblClick(DetailGrid1, New System.EventArgs())
	End Sub

	Private Sub MS7_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BoreholeDetailGrid.DblClick
		BoreholeSummaryGrid.Row = BoreholeDetailGrid.Row
		BoreholeSummaryGrid.Col = BoreholeDetailGrid.Col
		MS2_DblClick(BoreholeSummaryGrid, New System.EventArgs())
	End Sub

	Private Sub MS4_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DetailGrid4.ClickEvent
		ims4row = DetailGrid4.Row
		ms_color()
		ris()
	End Sub

	Private Sub MS5_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BoreholeLayerGrid.ClickEvent
		ims5row = BoreholeLayerGrid.Row
		ms_color_ms5()
	End Sub

	' Мощность слоя в составе скважины, мм (колонка 1)
	Private Sub MS5_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BoreholeLayerGrid.DblClick
		Dim b As String
		If BoreholeLayerGrid.Row < 1 Or BoreholeLayerGrid.Row = BoreholeLayerGrid.Rows - 1 Then Exit Sub
		If BoreholeLayerGrid.Col = 0 Then
			MsgBox("Слой выбирается в наборе грунтовых слоев (кнопка добавления слоя).", 64, "Состав скважины")
			Exit Sub
		End If
		i_act = True
		b = InputBox("Задайте мощность слоя, мм:", "Состав скважины", BoreholeLayerGrid.Text)
		i_act = False
		If b = "" Then Exit Sub
		BoreholeLayerGrid.Text = VB6.Format(Val(Replace(b, ",", ".")), "0")
		b_contr_skvaj = True
		pris()
		ms_color_ms5()
		Text4.Text = "0"
		ris()
	End Sub

	''' <summary>
	''' Edits one cell of the collapse table (columns 1 to 5; column 0 is the row number), then
	''' stores the table of the current borehole.
	''' </summary>
	Private Sub MS2_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BoreholeSummaryGrid.DblClick
		Dim b, zag As String
		Dim row As Short
		If BoreholeSummaryGrid.Row < 1 Then Exit Sub
		If BoreholeSummaryGrid.Col = 0 Then
			MsgBox("Строки нумеруются автоматически. ", 64, "Просадка")
			Exit Sub
		End If
		row = BoreholeSummaryGrid.Row
		BoreholeSummaryGrid.Row = 0
		zag = BoreholeSummaryGrid.Text
		BoreholeSummaryGrid.Row = row
		i_act = True
		b = InputBox("Задайте значение: " & zag, "Просадка", BoreholeSummaryGrid.Text)
		i_act = False
		If b = "" Then Exit Sub
		BoreholeSummaryGrid.Text = Replace(VB6.Format(Val(Replace(b, ",", ".")), "0.0###"), ",", ".")
		b_contr_skvaj = True
		ms2_ms7()
		checking()
		pris()
		Text4.Text = "0"
		ris()
	End Sub

	''' <summary>
	''' Stripes the soil set (DetailGrid1 and its twin BackupGrid; column 13 keeps the layer
	''' colour), the collapse tables and the foundation list DetailGrid4; rows ims1row and ims4row
	''' are grey. Row, Col and TopRow are restored.
	''' </summary>
	Private Sub ms_color()
		ms_color_grid(DetailGrid1, ims1row, 13)
		ms_color_grid(BackupGrid, ims1row, 13)
		ms_color_grid(BoreholeSummaryGrid, -1, -1)
		ms_color_grid(BoreholeDetailGrid, -1, -1)
		ms_color_grid(DetailGrid4, ims4row, -1)
	End Sub

	Private Sub ms_color_grid(ByVal ms As AxMSFlexGridLib.AxMSFlexGrid, ByVal vrow As Short, ByVal ncol As Short)
		Dim q, j, k, i, h, a As Short
		If ms.Rows <= 1 Then Exit Sub
		h = ms.TopRow
		i = ms.Row
		k = ms.Col
		a = 0
		For j = 1 To ms.Rows - 1
			ms.Row = j
			For q = 0 To ms.Cols - 1
				If q <> ncol Then
					ms.Col = q
					If a = 0 Then
						ms.CellBackColor = System.Drawing.Color.White
					Else
						ms.CellBackColor = System.Drawing.ColorTranslator.FromOle(10987475)
					End If
					If ms.Row = vrow Then ms.CellBackColor = System.Drawing.ColorTranslator.FromOle(12632256)
				End If
			Next q
			If a = 0 Then a = 1 Else a = 0
		Next j
		ms.Row = i
		ms.Col = k
		If h > 0 And h < ms.Rows Then ms.TopRow = h
	End Sub

	' Копия набора слоев MS1 -> MS6 (текст и цвет колонки 13)
	Private Sub ms1_ms6()
		ms_copy(DetailGrid1, BackupGrid)
	End Sub

	' Обратно MS6 -> MS1 (после правки или импорта в BackupGrid)
	Private Sub ms6_ms1()
		ms_copy(BackupGrid, DetailGrid1)
	End Sub

	' Таблица просадки MS2 -> MS7
	Private Sub ms2_ms7()
		ms_copy(BoreholeSummaryGrid, BoreholeDetailGrid)
	End Sub

	Private Sub ms_copy(ByVal s As AxMSFlexGridLib.AxMSFlexGrid, ByVal d As AxMSFlexGridLib.AxMSFlexGrid)
		Dim i, j, sr, sc, dr, dc, n As Short
		sr = s.Row : sc = s.Col : dr = d.Row : dc = d.Col
		d.Rows = s.Rows
		n = s.Cols
		If d.Cols < n Then n = d.Cols
		For i = 1 To s.Rows - 1
			s.Row = i
			d.Row = i
			For j = 0 To n - 1
				s.Col = j
				d.Col = j
				d.Text = s.Text
				If j = 13 Then d.CellBackColor = s.CellBackColor
			Next j
		Next i
		s.Row = sr : s.Col = sc
		If dr < d.Rows Then d.Row = dr
		d.Col = dc
	End Sub

	''' <summary>
	''' Stores the open borehole (BoreholeGrid.Row): the layers of BoreholeLayerGrid into lskv
	''' (count, DetailGrid1 rows, thicknesses in mm) and the collapse table into nskv (count with
	''' the sign of Option2, then 30-slot columns). A fault is left in Label3 on red.
	''' </summary>
	Private Sub pris()
		Dim r, i, j, k, n, msrow, mscol As Short
		Dim s As String
		r = BoreholeGrid.Row
		If r < 1 Or r > BoreholeGrid.Rows - 2 Then Exit Sub
		msrow = DetailGrid1.Row
		mscol = DetailGrid1.Col
		BoreholeGrid.Col = 0
		n = BoreholeLayerGrid.Rows - 2
		If n > 30 Then n = 30
		DetailGrid1.Col = 1
		For i = 1 To n
			BoreholeLayerGrid.Row = i
			BoreholeLayerGrid.Col = 0
			s = BoreholeLayerGrid.Text
			For k = 1 To DetailGrid1.Rows - 2
				DetailGrid1.Row = k
				If DetailGrid1.Text = s Then Exit For
			Next k
			If k > DetailGrid1.Rows - 2 Then
				Label3.BackColor = System.Drawing.Color.Red
				Label3.Visible = True : Label3.Text = "Скважина " & BoreholeGrid.Text & ". Слой " & s & " не найден в наборе грунтовых слоев."
				Exit For
			End If
			lskv(r, i + 1) = k
			BoreholeLayerGrid.Col = 1
			lskv(r, i + 31) = Val(BoreholeLayerGrid.Text)
			If lskv(r, i + 31) <= 0 Then
				Label3.BackColor = System.Drawing.Color.Red
				Label3.Visible = True : Label3.Text = "Скважина " & BoreholeGrid.Text & ". Не задана мощность слоя " & s & "."
			End If
		Next i
		lskv(r, 1) = n
		DetailGrid1.Row = msrow
		DetailGrid1.Col = mscol

		n = BoreholeSummaryGrid.Rows - 1
		If n > 30 Then n = 30
		If n < 0 Then n = 0
		For i = 1 To n
			BoreholeSummaryGrid.Row = i
			For j = 1 To 5
				BoreholeSummaryGrid.Col = j
				' Значение, не измененное в таблице, остается с полной точностью
				If Replace(VB6.Format(nskv(r, 1 + i + (30 * j - 30)), "0.0###"), ",", ".") <> BoreholeSummaryGrid.Text Then
					nskv(r, 1 + i + (30 * j - 30)) = Val(BoreholeSummaryGrid.Text)
				End If
			Next j
		Next i
		If Option2.Checked Then nskv(r, 1) = -n Else nskv(r, 1) = n
		Text3.Text = Str(n)
	End Sub

	''' <summary>
	''' Checks the collapse table of the open borehole: at most 30 rows and every value given.
	''' A fault is shown in Label5.
	''' </summary>
	Private Sub checking()
		Dim i, j, sr, sc As Short
		Label5.Visible = False
		If BoreholeSummaryGrid.Rows > 31 Then
			Label5.Text = "Количество строк (глубин) по просадке не более 30."
			Label5.Visible = True
			Exit Sub
		End If
		sr = BoreholeSummaryGrid.Row
		sc = BoreholeSummaryGrid.Col
		For i = 1 To BoreholeSummaryGrid.Rows - 1
			BoreholeSummaryGrid.Row = i
			For j = 1 To 5
				BoreholeSummaryGrid.Col = j
				If Trim(BoreholeSummaryGrid.Text) = "" Then
					Label5.Text = "Не заданы данные по просадке, строка " & Str(i) & "."
					Label5.Visible = True
					GoTo 1
				End If
			Next j
		Next i
1:
		BoreholeSummaryGrid.Row = sr
		BoreholeSummaryGrid.Col = sc
	End Sub

	''' <summary>
	''' Draws the current borehole into HeaderPicture: layers in their colours (Check1 adds the
	''' names), groundwater and aquitard levels when Check4 is on, the foundation of the current
	''' DetailGrid4 row, and the collapse depths when Check2 is on. Levels are absolute, m.
	''' </summary>
	Private Sub ris()
		Dim r, i, msrow, mscol, m1row, m1col As Short
		Dim ust, dno, verh, niz, sc, y, dy, yv As Single
		Dim fv, fn As Single
		Dim b_f As Boolean
		Dim s As String
		Dim cvet As System.Drawing.Color
		If Graf Is Nothing Then Exit Sub
		Graf.Clear(System.Drawing.Color.White)
		r = BoreholeGrid.Row
		If r < 1 Or r > BoreholeGrid.Rows - 2 Then
			HeaderPicture.Refresh()
			Exit Sub
		End If
		msrow = BoreholeGrid.Row : mscol = BoreholeGrid.Col
		m1row = DetailGrid1.Row : m1col = DetailGrid1.Col
		BoreholeGrid.Col = 1
		ust = Val(BoreholeGrid.Text)
		dno = ust
		For i = 1 To lskv(r, 1)
			dno = dno - lskv(r, i + 31) / 1000
		Next i
		verh = ust : niz = dno
		' Фундамент текущей строки MS4: подошва и верх как в promerz
		If DetailGrid4.Row >= 1 And DetailGrid4.Row <= DetailGrid4.Rows - 1 Then
			DetailGrid4.Col = 3 : fv = Val(DetailGrid4.Text)
			DetailGrid4.Col = 1 : fv = fv - Val(DetailGrid4.Text)
			DetailGrid4.Col = 2 : s = DetailGrid4.Text
			fn = Val(Text1.Text) + fv - Val(VB.Right(s, Len(s) - InStr(s, "/")))
			fv = Val(Text1.Text) + fv + Val(s)
			b_f = True
			If fv > verh Then verh = fv
			If fn < niz Then niz = fn
		End If
		If verh - niz <= 0 Then verh = niz + 1
		sc = (HeaderPicture.Height - 30) / (verh - niz)

		y = 15 + (verh - ust) * sc
		DetailGrid1.Col = 13
		For i = 1 To lskv(r, 1)
			dy = lskv(r, i + 31) / 1000 * sc
			DetailGrid1.Row = lskv(r, i + 1)
			DetailGrid1.Col = 13
			cvet = DetailGrid1.CellBackColor
			Graf.FillRectangle(New SolidBrush(cvet), 50, y, 40, dy)
			Graf.DrawRectangle(Pens.Black, 50, y, 40, dy)
			If Check1.CheckState = CheckState.Checked Then
				DetailGrid1.Col = 1
				Graf.DrawString(DetailGrid1.Text & " (" & VB6.Format(lskv(r, i + 31) / 1000, "0.0#") & ")", drawFont1, Brushes.Black, 95, y + dy / 2 - 6)
			End If
			y = y + dy
		Next i
		Graf.DrawString(VB6.Format(ust, "0.00"), drawFont, Brushes.Black, 2, 15 + (verh - ust) * sc - 6)
		Graf.DrawString(VB6.Format(dno, "0.00"), drawFont, Brushes.Black, 2, y - 6)

		If Check4.CheckState = CheckState.Checked Then
			BoreholeGrid.Col = 2
			yv = 15 + (verh - Val(BoreholeGrid.Text)) * sc
			Graf.DrawLine(Pens.Blue, 30, yv, 100, yv)
			Graf.DrawString("УГВ " & BoreholeGrid.Text, drawFont, Brushes.Blue, 100, yv - 6)
			BoreholeGrid.Col = 3
			If BoreholeGrid.Text <> "" Then
				yv = 15 + (verh - Val(BoreholeGrid.Text)) * sc
				Graf.DrawLine(Pens.DarkBlue, 30, yv, 100, yv)
				Graf.DrawString("водоупор " & BoreholeGrid.Text, drawFont, Brushes.DarkBlue, 100, yv - 6)
			End If
		End If

		If b_f Then
			Graf.FillRectangle(Brushes.LightGray, 5, 15 + (verh - fv) * sc, 40, (fv - fn) * sc)
			Graf.DrawRectangle(Pens.Black, 5, 15 + (verh - fv) * sc, 40, (fv - fn) * sc)
			DetailGrid4.Col = 0
			Graf.DrawString(DetailGrid4.Text, drawFont, Brushes.Black, 5, 15 + (verh - fn) * sc + 2)
		End If

		' Глубины по просадке (м от устья)
		If Check2.CheckState = CheckState.Checked Then
			For i = 1 To System.Math.Abs(nskv(r, 1))
				yv = 15 + (verh - ust + nskv(r, 1 + i)) * sc
				Graf.DrawLine(Pens.Red, 45, yv, 95, yv)
			Next i
		End If

		DetailGrid1.Row = m1row : DetailGrid1.Col = m1col
		BoreholeGrid.Row = msrow : BoreholeGrid.Col = mscol
		HeaderPicture.Refresh()
	End Sub
End Class
