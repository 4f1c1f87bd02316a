' Edits a set of boreholes, each with an ordered list of soil layers taken from a shared layer
' table (DetailGrid1) and a table of up to five numeric columns. Each BoreholeGrid row has
' matching rows in the arrays lskv and nskv with the same row index, so any deletion or copy must
' move the grid row and both arrays together. lskv stores DetailGrid1 row numbers rather than
' layer names, so deleting a layer renumbers every stored reference. Every grid keeps a blank last
' row for new entries, so Rows = 2 means no data rows. Handlers that change data set b_contr_skvaj
' and then call the shared redraw routines.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class skvaj
	Inherits System.Windows.Forms.Form

	Public WithEvents Label19 As System.Windows.Forms.Label
	''' <summary>
	''' Label14_Click sets these from the sign of nskv(row, 1): Option1 when it is zero or positive,
	''' Option2 when it is negative.
	''' </summary>
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		BoreholeSummaryGrid.Visible = False

		' The grids and frames stay hidden while Command2_2_Click runs, and DoEvents lets the
		' hiding repaint first.
		Frame3.Visible = False
		Label3.Visible = False
		Label3.Refresh()
		System.Windows.Forms.Application.DoEvents()
		Command2_2_Click()
		BoreholeSummaryGrid.Visible = True

		Frame3.Visible = True
		Label3.Visible = True
	End Sub

	Private Sub skvaj_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		
		Dim ua As Short
		Dim mstbstop As Short
		
		' Returns early while load_f is set, or once i_act has been set by an earlier pass.
		' Label4_Click and Label6_Click set i_act around their message boxes, so closing the box
		' does not rerun this refresh.
		If load_f Then Exit Sub
		If i_act Then Exit Sub
		
		
		' ms_vis picks which layer grid is shown at the end: zero shows DetailGrid1, otherwise
		' Label19_Click runs.
		If ms_vis = 0 Then
			mstbstop = 1
		Else
			mstbstop = 2
		End If
		
		DetailGrid1.TopRow = DetailGrid1.TopRow
		BackupGrid.TopRow = BackupGrid.TopRow
		DetailGrid1.Visible = False
		BackupGrid.Visible = False
		
		Call fundu()
		
		Call ms_color()
		
		Call ms_color_ms3()
		
		' When kztab is 1, the flag is cleared and the view is reset as if Label13 had been
		' clicked, and Graf is cleared to white.
		If kztab = 1 Then
			kztab = 0
			Call Label13_Click(Label13, New System.EventArgs())
			Graf.Clear(System.Drawing.Color.White)
		End If
		
		Call ms1_ms6()
		
		Call ms2_ms7()
		
		If mstbstop = 1 Then
			DetailGrid1.Visible = True
		Else
			Call Label19_Click(Label19, New System.EventArgs())
		End If
		
		' If neither grid of a pair ended up visible, the first one of the pair is shown.
		If Not DetailGrid1.Visible And Not BackupGrid.Visible Then DetailGrid1.Visible = True
		If Not BoreholeSummaryGrid.Visible And Not BoreholeDetailGrid.Visible Then BoreholeSummaryGrid.Visible = True
		
		i_act = True
		
	End Sub

	Private Sub Label10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label10.Click
		
		Dim msrow As Short
		Dim mscol As Short
		Dim i_i As Short
		Dim mss As String
		Dim mstbstop As Short
		Dim ikolskv As Short
		Dim bb As Short
		Dim aa As Short
		
		' Nothing happens when the list is empty or the blank entry row is selected.
		If BoreholeGrid.Rows = 2 Or BoreholeGrid.Row = BoreholeGrid.Rows - 1 Then Exit Sub
		
		BoreholeGrid.Col = 0
		' Deletion is refused if any of the entries skv(1..kk) holds this borehole name. The grid
		' is then redrawn by fundu, and the cursor is put back afterwards.
		For ikolskv = 1 To kk
			If skv(ikolskv) = BoreholeGrid.Text Then
				MsgBox("Скважина " & BoreholeGrid.Text & " привязана к фундаменту " & sname(ikolskv) & ". Удаление невозможно. ", MsgBoxStyle.Critical, "Удаление скважины")
				msrow = BoreholeGrid.Row
				mscol = BoreholeGrid.Col
				Call fundu()
				BoreholeGrid.Row = msrow
				BoreholeGrid.Col = mscol
				Exit Sub
			End If
		Next ikolskv
		mstbstop = MsgBox("Удалить скважину " & BoreholeGrid.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Удаление скважины")
		If mstbstop = MsgBoxResult.No Then
			Exit Sub
		End If
		msrow = BoreholeGrid.Row
		' Shifts every later row up by one: the four grid columns, the 61 lskv values and the 151
		' nskv values, so the arrays stay aligned with the grid rows.
		For bb = msrow To BoreholeGrid.Rows - 2
			For aa = 0 To 3
				BoreholeGrid.Col = aa
				BoreholeGrid.Row = bb + 1
				mss = BoreholeGrid.Text
				BoreholeGrid.Row = bb
				BoreholeGrid.Text = mss
			Next aa
			For aa = 1 To 61
				lskv(bb, aa) = lskv(bb + 1, aa)
			Next aa
			For aa = 1 To 151
				nskv(bb, aa) = nskv(bb + 1, aa)
			Next aa
		Next bb
		' The old last data row is now a duplicate. It is blanked and then dropped, which leaves
		' the blank entry row at the end.
		BoreholeGrid.Row = BoreholeGrid.Rows - 2
		BoreholeGrid.Col = 0
		BoreholeGrid.Text = ""
		BoreholeGrid.Col = 1
		BoreholeGrid.Text = ""
		BoreholeGrid.Col = 2
		BoreholeGrid.Text = ""
		BoreholeGrid.Col = 3
		BoreholeGrid.Text = ""
		BoreholeGrid.Rows = BoreholeGrid.Rows - 1
		BoreholeGrid.Row = msrow
		
		b_contr_skvaj = True
		Call fundu()
		Call ms_color_ms3()
	End Sub

	Private Sub Label11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label11.Click
		
		Dim msrow As Short
		Dim mscol As Short
		Dim i_i As Short
		Dim mss As String
		Dim mstbstop As Short
		Dim bb As Short
		Dim aa As Short
		
		' Only the two visible columns of the layer grid are shifted here, and pris is called
		' afterwards.
		If BoreholeLayerGrid.Rows = 2 Or BoreholeLayerGrid.Row = BoreholeLayerGrid.Rows - 1 Then Exit Sub
		
		BoreholeLayerGrid.Col = 0
		mstbstop = MsgBox("Удалить слой " & BoreholeLayerGrid.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Удаление слоя")
		If mstbstop = MsgBoxResult.No Then
			Exit Sub
		End If
		msrow = BoreholeLayerGrid.Row
		For bb = msrow To BoreholeLayerGrid.Rows - 2
			For aa = 0 To 1
				BoreholeLayerGrid.Col = aa
				BoreholeLayerGrid.Row = bb + 1
				mss = BoreholeLayerGrid.Text
				BoreholeLayerGrid.Row = bb
				BoreholeLayerGrid.Text = mss
			Next aa
		Next bb
		b_contr_skvaj = True
		
		BoreholeLayerGrid.Row = BoreholeLayerGrid.Rows - 2
		BoreholeLayerGrid.Col = 0
		BoreholeLayerGrid.Text = ""
		BoreholeLayerGrid.Col = 1
		BoreholeLayerGrid.Text = ""
		
		BoreholeLayerGrid.Rows = BoreholeLayerGrid.Rows - 1
		BoreholeLayerGrid.Row = msrow
		Call pris()
		Call ms_color_ms5()
	End Sub

	Private Sub Label13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label13.Click
		
		' Shows the borehole list frame (unless ichec is 1) in place of the borehole composition
		' frame, and empties both summary grids.
		If ichec <> 1 Then Frame4.Visible = True
		Frame8.Visible = False
		Label3.Visible = False
		Frame3.Enabled = False
		BoreholeSummaryGrid.Rows = 1
		BoreholeDetailGrid.Rows = 1
	End Sub

	Private Sub Label14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label14.Click
		
		Dim mscol As Short
		Dim msrow As Short
		Dim mss As String
		Dim i_i As Short
		Dim ims As String
		Dim ims1 As Short
		Dim i_col As Short
		Dim i_row As Short
		Dim i_r As Short
		
		' Requires a real borehole row; the empty list and the blank entry row are ignored.
		If BoreholeGrid.Rows = 2 Then Exit Sub
		If BoreholeGrid.Row = BoreholeGrid.Rows - 1 Then Exit Sub
		
		' Frame8 takes Frame4's position, so the composition frame appears where the list frame
		' was.
		Frame8.Top = Frame4.Top
		Frame8.Left = Frame4.Left
		If ichec <> 1 Then Frame8.Visible = True
		
		Frame4.Visible = False
		Frame3.Enabled = True
		
		BoreholeGrid.Col = 0
		
		' Setting Rows to 1 and then 2 drops all old layer rows and leaves one blank entry row.
		BoreholeLayerGrid.Rows = 1
		BoreholeLayerGrid.Rows = 2
		BoreholeSummaryGrid.Rows = 1
		Frame8.Text = "Скважина " & BoreholeGrid.Text
		
		' lskv(row, 1) is the layer count. When it is below 1, the jump to label 11 skips filling
		' the layer grid.
		If lskv(BoreholeGrid.Row, 1) < 1 Then GoTo 11
		
		BoreholeLayerGrid.Rows = lskv(BoreholeGrid.Row, 1) + 2
		
		mscol = DetailGrid1.Col
		msrow = DetailGrid1.Row
		
		DetailGrid1.Col = 1
		
		' For layer i, lskv(row, i + 1) is a DetailGrid1 row whose column 1 supplies the layer
		' name, and lskv(row, i + 31) is shown as an integer. For example, layer 2 reads lskv(row,
		' 3) and lskv(row, 33).
		For i_i = 1 To lskv(BoreholeGrid.Row, 1)
			BoreholeLayerGrid.Row = i_i
			BoreholeLayerGrid.Col = 0
			DetailGrid1.Row = lskv(BoreholeGrid.Row, i_i + 1)
			BoreholeLayerGrid.Text = DetailGrid1.Text
			BoreholeLayerGrid.Col = 1
			BoreholeLayerGrid.Text = VB6.Format(lskv(BoreholeGrid.Row, i_i + 31), "0")
			
		Next i_i
		
		' Restores the DetailGrid1 cursor, which was moved to read the layer names.
		DetailGrid1.Row = msrow
		DetailGrid1.Col = mscol
		
		
		
11: If nskv(BoreholeGrid.Row, 1) = 0 Then
			Text3.Text = "0"
			Label5.Visible = False
		Else
			' The absolute value of nskv(row, 1) gives the number of table rows, and its sign
			' selects the option button.
			Text3.Text = Str(System.Math.Abs(nskv(BoreholeGrid.Row, 1)))
			BoreholeSummaryGrid.Rows = Val(Text3.Text) + 1
			
			If nskv(BoreholeGrid.Row, 1) >= 0 Then
				Option1.Checked = True
			Else
				Option2.Checked = True
			End If
			
			For i_r = 1 To BoreholeSummaryGrid.Rows - 1
				BoreholeSummaryGrid.Row = i_r
				For i_i = 0 To 5
					BoreholeSummaryGrid.Col = i_i
					' Column 0 gets the row number. i_i is then moved to 1 inside the loop, so one
					' pass fills both column 0 and column 1.
					If i_i = 0 Then
						BoreholeSummaryGrid.Text = Str(i_r)
						i_i = i_i + 1
						BoreholeSummaryGrid.Col = 1
					End If
					
					' Column c (1 to 5) of row r is read from nskv(row, 1 + r + 30*(c - 1)). For
					' example, r = 2 and c = 3 gives index 63. This allows up to 30 rows across 5
					' columns, for 151 values in all.
					ims = VB6.Format(nskv(BoreholeGrid.Row, 1 + i_r + (30 * i_i - 30)), "0.0###")
					
					' Format uses the system decimal separator, so a comma is replaced with a dot
					' before the text is shown.
					ims1 = InStr(1, ims, ",", CompareMethod.Text)
					
					If ims1 > 0 Then ims = VB.Left(ims, ims1 - 1) & "." & VB.Right(ims, Len(ims) - ims1)
					
					
					BoreholeSummaryGrid.Text = ims
					
				Next i_i
				
			Next i_r
		End If
		
		Call ms2_ms7()
		Call checking()
		Call ms_color_ms3()
	End Sub

	Private Sub Label15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label15.Click

		' A failure in either clipboard call jumps to label 1 and shows an error message box.
		On Error GoTo 1
		My.Computer.Clipboard.Clear()
		My.Computer.Clipboard.SetImage(HeaderPicture.Image)
		On Error GoTo 0
		Exit Sub
1:
		MsgBox("Ошибка копирования рисунка в буфер обмена.", MsgBoxStyle.Exclamation, "Копирование")
	End Sub
	
	Private Sub Label25_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label25.Click
		
		MsgBox("В таблицу необходимо заносить нормативные значения объемного веса (YII), угла внутреннего трения (фII) и удельного сцепления (cII) из справочных таблиц или расчетные значения, определенные непосредственными испытаниями при доверительной вероятности, принимаемой для расчетов по II предельному состоянию, равной 0.85. А также расчетные значения объемного веса (YI), угла внутреннего трения (фI) и удельного сцепления (cI), определенные при доверительной вероятности, принимаемой для расчетов по I предельному состоянию, равной 0.95. Расчетные значения YI, фI, cI используются для проверки по несущей способности при сейсмическом воздействии. Значение модуля Е используются для расчета осадки и просадки. При наличии грунтовых вод необходимо задавать в набор слои ниже УГВ с учетом взвешивающего действия воды.", MsgBoxStyle.Information, "Справка")
		
	End Sub
	Private Sub Label29_Click()
		
		MsgBox("Задайте уровень грунтовых вод. При уровне воды выше подошвы значение со знаком плюс, ниже подошвы со знаком минус. Если уровень УГВ совпадает с отметкой подошвы задайте ноль. Уровень грунтовых вод учитывается при расчете на сдвиг по подошве при сейсмическом воздействии, если УГВ выше либо равен отметке подошвы фундамента и при подсчете средневзвешенного значения удельного веса грунта выше подошвы. При УГВ выше подошвы необходимо корректно задавать вес грунта при редактировании данных по марке - влияет на суммарную вертикальную нагрузку на фундамент.", MsgBoxStyle.Information, "Справка")
		
	End Sub
	Private Sub Label31_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label31.Click
		vyg.Show()
	End Sub
	
	Private Sub Label4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label4.Click
		
		Dim mscol As Short
		Dim msrow As Short
		
		Dim mstbstop As Short
		Dim i_i As Short
		
		
		' Adding a layer needs a data row selected in DetailGrid1 (not the header and not the
		' blank row) and the composition frame open.
		If DetailGrid1.Rows = 2 Then
			MsgBox("Набор грунтовых слоев пуст.", MsgBoxStyle.Exclamation, "Состав скважины")
			Exit Sub
		End If
		If DetailGrid1.Row <= 0 Or DetailGrid1.Row >= DetailGrid1.Rows - 1 Then
			MsgBox("Предварительно выберите нужную строку в наборе грунтовых слоев.", MsgBoxStyle.Exclamation, "Состав скважины")
			Exit Sub
		End If
		
		If Not Frame8.Visible Then
			MsgBox("Откройте таблицу с составом скважины (кнопка <> ).", MsgBoxStyle.Exclamation, "Состав скважины")
			Exit Sub
		End If
		
		' 32 rows means 30 layers plus the header and the blank row. Only an append is blocked at
		' that size; replacing a layer is still allowed.
		If BoreholeLayerGrid.Rows = 32 And BoreholeLayerGrid.Row = BoreholeLayerGrid.Rows - 1 Then
			MsgBox("Не более 30 слоев для одной скважины.", MsgBoxStyle.Exclamation, "Состав скважины")
			Exit Sub
		End If
		msrow = DetailGrid1.Row
		mscol = DetailGrid1.Col
		
		i_act = True
		BoreholeLayerGrid.Col = 0
		DetailGrid1.Col = 1
		
		' A data row selected in the layer grid means the layer is replaced, which needs
		' confirmation. The blank row means a new layer is appended.
		If BoreholeLayerGrid.Row > 0 And BoreholeLayerGrid.Row <> BoreholeLayerGrid.Rows - 1 Then
			mstbstop = MsgBox("Заменить в текущей скважине слой " & BoreholeLayerGrid.Text & " на слой " & DetailGrid1.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Состав скважины")
			If mstbstop = MsgBoxResult.No Then
				i_act = False
				Exit Sub
			End If
		End If
		
		i_act = False
		BoreholeLayerGrid.Text = DetailGrid1.Text
		
		' After writing into the blank row, a new blank row is added and selected, so the next add
		' also appends.
		If BoreholeLayerGrid.Row = BoreholeLayerGrid.Rows - 1 Then
			BoreholeLayerGrid.Rows = BoreholeLayerGrid.Rows + 1
			BoreholeLayerGrid.Row = BoreholeLayerGrid.Rows - 1
		End If
		
		b_contr_skvaj = True
		
		Call pris()
		
		Call ms_color()
		DetailGrid1.Row = msrow
		DetailGrid1.Col = mscol
	End Sub
	
	Private Sub Label6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label6.Click
		
		Dim i_i As Short
		Dim mss As String
		Dim mstbstop As Short
		Dim ims1 As Short
		Dim kkg As Short
		Dim kkm As Short
		Dim mab As Short
		Dim bb As Short
		Dim aa As Short
		Dim msbg As Integer
		
		' Deletion is refused while any borehole lists this row among its lskv references, or
		' while f(kkg, 65) or f(kkg, 67) equals it for any kkg from 1 to kk.
		If DetailGrid1.Rows = 2 Or DetailGrid1.Row = DetailGrid1.Rows - 1 Then Exit Sub
		
		DetailGrid1.Col = 1
		
		For kkg = 1 To BoreholeGrid.Rows - 2
			For kkm = 2 To 1 + lskv(kkg, 1)
				If lskv(kkg, kkm) = DetailGrid1.Row Then
					
					' kkm is reused here to hold the current BoreholeGrid row, so the cursor can
					' be put back after the borehole name is read for the message.
					kkm = BoreholeGrid.Row
					BoreholeGrid.Row = kkg
					BoreholeGrid.Col = 0
					MsgBox("Грунтовый слой " & DetailGrid1.Text & " встречается в скважине " & BoreholeGrid.Text & ". Удаление невозможно.", MsgBoxStyle.Critical, "Набор грунтовых слоев")
					
					BoreholeGrid.Row = kkm
					
					Exit Sub
				End If
			Next kkm
		Next kkg
		
		For kkg = 1 To kk
			If DetailGrid1.Row = f(kkg, 65) Or DetailGrid1.Row = f(kkg, 67) Then
				MsgBox("Грунтовый слой " & DetailGrid1.Text & " встречается в грунтовой подушке фундамента " & sname(kkg) & ". Удаление невозможно.", MsgBoxStyle.Critical, "Набор грунтовых слоев")
				Exit Sub
			End If
		Next kkg
		i_act = True
		mab = MsgBox("Удалить слой под именем " & DetailGrid1.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Набор грунтовых слоев")
		If mab = MsgBoxResult.No Then
			i_act = False
			Exit Sub
		End If
		i_act = False
		
		ims1 = DetailGrid1.Row
		
		' Copies every column up by one row. Column 13 also carries its back color, so cell colors
		' move with their rows.
		For bb = ims1 To DetailGrid1.Rows - 2
			For aa = 0 To DetailGrid1.Cols - 1
				DetailGrid1.Col = aa
				DetailGrid1.Row = bb + 1
				mss = DetailGrid1.Text
				DetailGrid1.Row = bb
				DetailGrid1.Text = mss
				
				If aa = 13 Then
					DetailGrid1.Row = bb + 1
					msbg = ColorTranslator.ToOle(DetailGrid1.CellBackColor)
					DetailGrid1.Row = bb
					DetailGrid1.CellBackColor = ColorTranslator.FromOle(msbg)
				End If
				
			Next aa
		Next bb
		
		b_contr_skvaj = True
		
		DetailGrid1.Row = DetailGrid1.Rows - 2
		DetailGrid1.Col = 0
		DetailGrid1.Text = ""
		DetailGrid1.Col = 1
		DetailGrid1.Text = ""
		
		DetailGrid1.Rows = DetailGrid1.Rows - 1
		DetailGrid1.Row = ims1
		
		' Renumbers column 0 so the numbering stays 1..n after the removal.
		DetailGrid1.Col = 0
		For i_i = 1 To DetailGrid1.Rows - 2
			DetailGrid1.Row = i_i
			DetailGrid1.Text = Str(i_i)
		Next i_i
		
		' Stored references above the deleted row are decremented to follow the shift. For
		' example, deleting row 3 turns a reference to 5 into 4. References equal to 3 cannot
		' exist, because of the checks above.
		For kkg = 1 To BoreholeGrid.Rows - 2
			For kkm = 2 To 1 + lskv(kkg, 1)
				If lskv(kkg, kkm) > ims1 Then lskv(kkg, kkm) = lskv(kkg, kkm) - 1
			Next kkm
		Next kkg
		
		For kkg = 1 To kk
			If f(kkg, 65) > ims1 Then f(kkg, 65) = f(kkg, 65) - 1
			If f(kkg, 67) > ims1 Then f(kkg, 67) = f(kkg, 67) - 1
		Next kkg
		
		
		Call ms1_ms6()
		Call ms_color()
	End Sub
	
	Private Sub Label9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label9.Click
		
		Dim mscol As Short
		Dim msrow As Short
		Dim mstbstop As Short
		Dim mss As String
		Dim i_i As Short
		Dim ims As String
		
		BoreholeGrid.Col = 0
		' Copying needs a named data row. 1002 rows means 1000 boreholes plus the header and the
		' blank row.
		If BoreholeGrid.Text = "" Or BoreholeGrid.Rows = 2 Or BoreholeGrid.Row = BoreholeGrid.Rows - 1 Or BoreholeGrid.Row = 0 Then Exit Sub
		
		If BoreholeGrid.Rows >= 1002 Then
			MsgBox("Общее количество скважин не более 1000 шт.", MsgBoxStyle.Exclamation, "Скважины")
			Exit Sub
		End If
		
		mstbstop = MsgBox("Копировать скважину " & BoreholeGrid.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Копирование скважины")
		If mstbstop = MsgBoxResult.No Then Exit Sub
		
		msrow = BoreholeGrid.Row
		ims = InputBox("Задайте номер или имя новой скважины :", "Скважина", "")
		
		BoreholeGrid.Col = 0
		
		' The new name is compared against column 0 of every row from 1 to Rows - 1, which
		' includes the blank entry row.
		For i_i = 1 To BoreholeGrid.Rows - 1
			BoreholeGrid.Row = i_i
			If ims = BoreholeGrid.Text Then
				MsgBox("Скважина с таким номером (именем) уже есть.", MsgBoxStyle.Critical, "Скважины")
				BoreholeGrid.Row = msrow
				BoreholeGrid.Col = mscol
				Exit Sub
			End If
		Next i_i
		
		kopir_skv(msrow, ims)
	End Sub
	
	' Copies the borehole of row msrow, with its layers, under the name ims: the borehole copy above
	' and the plan's artificial wells.
	Public Sub kopir_skv(ByVal msrow As Short, ByVal ims As String)
		Dim ims1 As String
		Dim ims2 As String
		Dim ims3 As String
		Dim bb As Short
		
		' The source row's columns 1 to 3 are read before the grid grows, because adding a row
		' moves the cursor.
		BoreholeGrid.Row = msrow
		BoreholeGrid.Col = 1
		ims1 = BoreholeGrid.Text
		
		BoreholeGrid.Col = 2
		ims2 = BoreholeGrid.Text
		
		BoreholeGrid.Col = 3
		ims3 = BoreholeGrid.Text
		
		' Adding a row creates a new blank last row. The old blank row at Rows - 2 becomes the
		' copy, so the copy is placed just before the new blank entry row.
		BoreholeGrid.Rows = BoreholeGrid.Rows + 1
		BoreholeGrid.Col = 0
		BoreholeGrid.Row = BoreholeGrid.Rows - 2
		BoreholeGrid.Text = ims
		BoreholeGrid.Col = 1
		BoreholeGrid.Text = ims1
		BoreholeGrid.Col = 2
		BoreholeGrid.Text = ims2
		BoreholeGrid.Col = 3
		BoreholeGrid.Text = ims3
		
		' Copies all lskv and nskv values to the new row index, so the copy gets the same layers
		' and table.
		For bb = 1 To 61
			lskv(BoreholeGrid.Row, bb) = lskv(msrow, bb)
		Next bb
		
		For bb = 1 To 151
			nskv(BoreholeGrid.Row, bb) = nskv(msrow, bb)
		Next bb
		
		
		Call fundu()
		Call ms_color_ms3()
	End Sub
	
	Private Sub MS1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DetailGrid1.ClickEvent
		
		Dim mscol As Short
		Dim i_i As Short
		
		
		' ims1row keeps the clicked row for code outside this handler. The grid is hidden while
		' ms_color recolors it.
		ims1row = DetailGrid1.Row
		
		DetailGrid1.Visible = False
		
		Call ms_color()
		
		DetailGrid1.Visible = True
		
		mscol = DetailGrid1.Col
		
		If DetailGrid1.Row <> 0 And DetailGrid1.Row <> DetailGrid1.Rows - 1 Then
			
			' Column 9 holds a 1-based position in List1. Values of zero or above the item count
			' leave the selection unchanged. _selectedOption4 is 1 only while SelectedIndex is
			' being set from here.
			DetailGrid1.Col = 9
			
			_selectedOption4 = 1
			If Val(DetailGrid1.Text) <> 0 And Val(DetailGrid1.Text) <= List1.Items.Count Then
				List1.SelectedIndex = Val(DetailGrid1.Text) - 1
			End If
			_selectedOption4 = 0
		End If
		DetailGrid1.Col = mscol
		
		' BackupGrid's cursor is set to the same cell as DetailGrid1's.
		BackupGrid.Col = DetailGrid1.Col
		BackupGrid.Row = DetailGrid1.Row
		
	End Sub
End Class
