' Loads a grade table file into Fund's shared per-grade arrays, into the grids of the skvaj,
' sh_bt, sh_f and polez forms, and into the Combo3 and kolpod lists. The file is sequential text,
' and its first field must match a fixed format tag. Every later field is read by position, so
' each block has to come in exactly this order. Counts read ahead of a block set a grid's row
' count or a list's size, and kk bounds every per-grade loop. On success the grid selections are
' restored, the scroll range is reset and pocaz redraws the view.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form

	' "Загрузить таблицу марок": чтение .ftm, записанного mnusavetable, в том же порядке.
	Private Sub mnuloadtable()
		Dim i, j, nuzel As Short
		Dim irow_b, irow_s As Short
		Dim i_rd, i_rd1 As Integer
		Dim s_rd As String
		Dim o_rd As Object
		' Loading is refused while Text1(1) is shown, so an unfinished edit is not overwritten.
		If Text1(1).Visible Then MsgBox("Закончите корректировку данных !", MsgBoxStyle.Information, "Сообщение") : Exit Sub
		getfileOpen.Title = "Загрузка таблицы марок"
		getfileOpen.Filter = "Таблица марок (*.ftm)|*.ftm|Все файлы (*.*)|*.*"
		getfileOpen.FileName = ""
		If getfileOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
		On Error GoTo Error_Handler
		FileOpen(1, getfileOpen.FileName, OpenMode.Input)
		Input(1, s_rd)
		If s_rd <> "FD_6.20.2" Then
			FileClose(1)
			MsgBox("Неверный формат файла таблицы марок.", MsgBoxStyle.Exclamation, "Таблица марок")
			Exit Sub
		End If
		
		' The item count comes first, and empty items are added so the next loop can assign each
		' text by index.
		Input(1, i_rd) : Combo3.Items.Clear() : For i_rd1 = 1 To i_rd : Combo3.Items.Add("") : Next i_rd1 
		For i = 0 To Combo3.Items.Count - 1
			Input(1, s_rd) : Combo3.Items(i) = s_rd 
		Next i
		Input(1, kk) 
		For i = 1 To kk
			Input(1, sname(i)) 
		Next i
		' Filling the grids moves their Row, so the current rows are saved here and restored after
		' the last block.
		irow_b = skvaj.BoreholeGrid.Row
		irow_s = skvaj.DetailGrid1.Row
		' Stored row counts include a header row and a last row that is not read, so a stored 5
		' fills rows 1 to 3.
		Input(1, i_rd) : skvaj.BoreholeGrid.Rows = i_rd 
		Input(1, i_rd) : skvaj.DetailGrid1.Rows = i_rd 
		Input(1, i_rd) : sh_bt.MS1.Rows = i_rd 
		For i = 1 To skvaj.BoreholeGrid.Rows - 2
			skvaj.BoreholeGrid.Row = i
			For j = 0 To 3
				skvaj.BoreholeGrid.Col = j
				Input(1, o_rd) : skvaj.BoreholeGrid.Text = o_rd 
			Next j
		Next i
		For i = 1 To skvaj.BoreholeGrid.Rows - 2
			' lskv(i,1) holds the node count n, and node j's two values go to columns 1+j and
			' 31+j; n = 2 fills 2, 3, 32 and 33.
			Input(1, lskv(i, 1)) 
			nuzel = lskv(i, 1)
			For j = 1 To nuzel
				Input(1, lskv(i, 1 + j)) 
				Input(1, lskv(i, 31 + j)) 
			Next j
		Next i
		
		irow_s = skvaj.DetailGrid1.Row
		For i = 1 To skvaj.BoreholeGrid.Rows - 2
			' Same layout as lskv, with five values per node at offsets 1, 31, 61, 91 and 121.
			Input(1, nskv(i, 1)) 
			nuzel = CShort(nskv(i, 1))
			For j = 1 To nuzel
				Input(1, nskv(i, 1 + j)) 
				Input(1, nskv(i, 31 + j)) 
				Input(1, nskv(i, 61 + j)) 
				Input(1, nskv(i, 91 + j)) 
				Input(1, nskv(i, 121 + j)) 
			Next j
		Next i
		For i = 1 To skvaj.DetailGrid1.Rows - 2
			skvaj.DetailGrid1.Row = i
			For j = 1 To 15
				skvaj.DetailGrid1.Col = j
				Input(1, o_rd) : skvaj.DetailGrid1.Text = o_rd 
			Next j
		Next i
		
		For i = 1 To sh_bt.MS1.Rows - 2
			sh_bt.MS1.Row = i
			For j = 1 To 3
				' Only columns 1, 2 and 4 of MS1 are read; column 3 stays as it was.
				If j = 3 Then
					sh_bt.MS1.Col = 4
				Else
					sh_bt.MS1.Col = j
				End If
				Input(1, o_rd) : sh_bt.MS1.Text = o_rd 
			Next j
		Next i
		
		'Для забоя
		Input(1, i_rd) : sh_f.FoundationGrid.Rows = i_rd + 1 
		' The row count was set to the stored count plus 1, so this loop reads exactly the stored
		' number of rows, eight cells each.
		For i = 1 To sh_f.FoundationGrid.Rows - 1
			sh_f.FoundationGrid.Row = i
			For j = 0 To 7
				sh_f.FoundationGrid.Col = j
				Input(1, o_rd) : sh_f.FoundationGrid.Text = o_rd 
			Next j
		Next i
		
		'Для полезки
		Input(1, i_rd) : polez.MS2.Rows = i_rd + 1 
		For i = 1 To polez.MS2.Rows - 1
			polez.MS2.Row = i
			For j = 0 To 27
				polez.MS2.Col = j
				Input(1, o_rd) : polez.MS2.Text = o_rd 
			Next j
		Next i
		For i = 1 To kk
			Input(1, sname(i)) 
		Next i
		For i = 1 To kk
			For j = 1 To 168
				Input(1, f(i, j)) 
			Next j
		Next i
		For i = 1 To kk
			For j = 1 To 7
				Input(1, sgem(i, j)) 
				Input(1, _loadTable(i, j)) 
			Next j
		Next i
		For i = 1 To kk
			For j = 1 To 12
				Input(1, GemPrices(i, j)) 'новый расчет РМ от пород
			Next j
		Next i
		For i = 1 To kk
			For j = 1 To 15
				Input(1, igemp(i, j)) 
			Next j
		Next i
		For i = 1 To kk
			Input(1, ltip(i)) 
			Input(1, skv(i)) 
			Input(1, likisp(i, 1)) 
			Input(1, likisp(i, 2)) 
		Next i
		' ListBox items are zero-based, hence i - 1.
		Input(1, i_rd) : kolpod.List1.Items.Clear() : For i_rd1 = 1 To i_rd : kolpod.List1.Items.Add("") : Next i_rd1 
		For i = 1 To kolpod.List1.Items.Count
			Input(1, s_rd) : kolpod.List1.Items(i - 1) = s_rd 
		Next i
		For i = 1 To kk
			Input(1, sfm(i, 1)) 
			Input(1, sfm(i, 2)) 
			Input(1, sfm(i, 3)) 
			Input(1, sfm(i, 4)) 
			Input(1, sfm(i, 5)) 
		Next i
		For i = 1 To kk
			Input(1, sfm(i, 6)) 
		Next i
		
		For i = 1 To kk
			For j = 1 To 7
				Input(1, sgem_z(i, j)) 
			Next j
		Next i
		skvaj.BoreholeGrid.Row = irow_b
		skvaj.DetailGrid1.Row = irow_s
		On Error GoTo 0
		FileClose(1)
		' With grades present the scroll bar starts at 1; its maximum is kk + 16.
		If kk <> 0 Then MarkScrollBar.Minimum = 1 Else MarkScrollBar.Minimum = 0
		MarkScrollBar.Maximum = kk + 16
		_selectedIndex = 0
		pocaz()
		Exit Sub
Error_Handler:
		MsgBox("Ошибка чтения файла", MsgBoxStyle.Critical, "Загрузка таблицы марок")
		' FreeFile returns 2 when channel 1 is still open and 2 is free, so that is the case in
		' which the file gets closed.
		If FreeFile() = 2 Then FileClose(1)
	End Sub
End Class
