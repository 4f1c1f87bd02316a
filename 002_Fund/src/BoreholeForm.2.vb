' Saves and loads a borehole data file, and copies and pastes the borehole summary table through
' the clipboard. The save handler writes a version header, the borehole and detail grids with
' their cell colours, the lskv and nskv arrays, the sh_bt.MS1 base-point table and
' WellsForm.WellGrid, in that order. The load handler reads them back in the same order and stops
' if the header or base points differ from the current ones. After a load or a paste, ms1_ms6,
' ms2_ms7 and the other recalculation routines are called so that dependent state follows the
' grids.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class skvaj
	Inherits System.Windows.Forms.Form
	
#Region "Windows Form Designer generated code "
	Public WithEvents HeaderPicture As System.Windows.Forms.PictureBox
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents Button1 As System.Windows.Forms.Button
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents ProgressIndicator As AxComctlLib.AxProgressBar
	Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Public WithEvents Text10 As System.Windows.Forms.TextBox
	Public WithEvents DetailGrid1 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents BoreholeSummaryGrid As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents BoreholeGrid As AxMSFlexGridLib.AxMSFlexGrid
#End Region 
	
	
	''' <summary>
	''' ris runs here only while IsInitializing is True; at other times a change of the check box
	''' does nothing in this handler.
	''' </summary>
	Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
		If IsInitializing Then ris()
	End Sub
	
	Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
		If IsInitializing Then ris()
	End Sub
	
	''' <summary>
	''' Requires kk to be non-zero and Text10 to hold a saved path. The output name replaces the
	''' last three characters of that path, so "C:\w\a.xyz" becomes "C:\w\a.fge".
	''' </summary>
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim i As Short
		Dim j As Short
		Dim q As Short
		Dim w As Short
		
		If kk = 0 Then
			MsgBox("Отсутствуют марки.", MsgBoxStyle.Exclamation, "Таблица марок")
			Exit Sub
		End If
		
		If Text10.Text = "" Then
			MsgBox("Предварительно сохраните расчет.", MsgBoxStyle.Exclamation, "Таблица марок")
			Exit Sub
		End If
		
		On Error GoTo err2
		
		
		
		FileOpen(1, VB.Left(Text10.Text, Len(Text10.Text) - 3) & "fge", OpenMode.Output)
		
		' Command4_Click compares this header exactly, so changing it makes existing files
		' unloadable.
		WriteLine(1, "FD_6.20.2")
		
		' The loops below move Row; the current rows are kept and restored at the end.
		q = BoreholeGrid.Row
		w = DetailGrid1.Row
		
		' The row count written includes the header row, and the loader sets Rows from it before
		' reading rows 1 to Rows-1.
		WriteLine(1, BoreholeGrid.Rows)
		For j = 1 To BoreholeGrid.Rows - 1
			BoreholeGrid.Row = j
			For i = 0 To 3
				BoreholeGrid.Col = i
				WriteLine(1, BoreholeGrid.Text)
				WriteLine(1, ColorTranslator.ToOle(BoreholeGrid.CellBackColor))
			Next 
		Next 
		
		' Only Rows-2 array rows are written, so the last grid row has none. A 5-row grid writes 4
		' grid rows but 3 rows of 61 lskv values, and then 3 rows of 151 nskv values.
		For j = 1 To BoreholeGrid.Rows - 2
			For i = 1 To 61
				WriteLine(1, lskv(j, i))
			Next 
		Next 
		
		For j = 1 To BoreholeGrid.Rows - 2
			For i = 1 To 151
				WriteLine(1, nskv(j, i))
			Next 
		Next 
		
		WriteLine(1, DetailGrid1.Rows)
		For j = 1 To DetailGrid1.Rows - 1
			DetailGrid1.Row = j
			For i = 1 To 19
				DetailGrid1.Col = i
				WriteLine(1, DetailGrid1.Text)
				WriteLine(1, ColorTranslator.ToOle(DetailGrid1.CellBackColor))
			Next 
		Next 
		' Rows is written, but only rows 1 to Rows-2 are saved, two cells each. The loader
		' compares these values against the current table and does not replace them.
		WriteLine(1, sh_bt.MS1.Rows)
		For j = 1 To sh_bt.MS1.Rows - 2
			sh_bt.MS1.Row = j
			For i = 1 To 2
				sh_bt.MS1.Col = i
				WriteLine(1, sh_bt.MS1.Text)
			Next 
		Next 
		WriteLine(1, WellsForm.WellGrid.Rows)
		For j = 1 To WellsForm.WellGrid.Rows - 1
			WellsForm.WellGrid.Row = j
			For i = 0 To 3
				WellsForm.WellGrid.Col = i
				WriteLine(1, WellsForm.WellGrid.Text)
			Next 
		Next 
		
		BoreholeGrid.Row = q
		DetailGrid1.Row = w
		
		On Error GoTo 0
		FileClose(1)
		MsgBox("Файл " & VB.Left(Text10.Text, Len(Text10.Text) - 3) & "fge успешно создан.", MsgBoxStyle.Information, "Сохранение данных по геологии")
		
		
		Exit Sub
' With handle 1 still open, FreeFile returns 2, so handle 1 is closed only in that case.
err2: 
		MsgBox("Ошибка записи файла", MsgBoxStyle.Critical, "Сохранение данных")
		If FreeFile = 2 Then FileClose(1)
		Exit Sub
	End Sub
	
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Dim res As Integer
		Dim Answer As Short
		Dim i As Short
		Dim j As Short
		Dim buf, bais As String
		
		Fund.getfileOpen.Title = "Открытие файла"
		Fund.getfileOpen.Filter = "Фаилы (*.fge)|*.fge"
		If Fund.getfileOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
		bais = Fund.getfileOpen.FileName
		If bais = "" Then Exit Sub
		
		On Error GoTo err1
		' Every field is read in the order Command3_Click wrote it. A short file or a wrong type
		' jumps to err1, leaving the grids partly replaced.
		FileOpen(1, bais, OpenMode.Input)
		Input(1, buf)
		If buf <> "FD_6.20.2" Then
			MsgBox("Не соответствие версий программ ! Файл создан в версии " & buf & ". Текущая версия программы FD_6.20.2. " & "Файлы с таблицей марок необходимо создавать и загружать в одинаковых версиях программы.", MsgBoxStyle.Exclamation, "Сообщение")
			FileClose(1)
			Exit Sub
		End If
		
		' The flag is set once the header matches, even if a later step aborts.
		b_contr_skvaj = True
		
		Input(1, Answer)
		BoreholeGrid.Rows = Answer
		For j = 1 To BoreholeGrid.Rows - 1
			BoreholeGrid.Row = j
			For i = 0 To 3
				BoreholeGrid.Col = i
				Input(1, buf)
				BoreholeGrid.Text = buf
				Input(1, res)
				BoreholeGrid.CellBackColor = ColorTranslator.FromOle(res)
			Next 
		Next 
		
		For j = 1 To BoreholeGrid.Rows - 2
			For i = 1 To 61
				Input(1, lskv(j, i))
			Next 
		Next 
		
		For j = 1 To BoreholeGrid.Rows - 2
			For i = 1 To 151
				Input(1, nskv(j, i))
			Next 
		Next 
		
		Input(1, Answer)
		DetailGrid1.Rows = Answer
		For j = 1 To DetailGrid1.Rows - 1
			DetailGrid1.Row = j
			For i = 1 To 19
				DetailGrid1.Col = i
				Input(1, buf)
				DetailGrid1.Text = buf
				Input(1, res)
				DetailGrid1.CellBackColor = ColorTranslator.FromOle(res)
			Next 
		Next 
		
		' The load stops at the first base-point mismatch. By then the borehole and detail grids,
		' lskv and nskv have already been replaced from the file, so their copies are refreshed
		' from them as after a full load.
		Input(1, Answer)
		If sh_bt.MS1.Rows <> Answer Then
			MsgBox("Несовпадение общего количества базовых точек." & buf & ".", MsgBoxStyle.Exclamation, "Сообщение")
			FileClose(1)
			ms1_ms6()
			ms2_ms7()
			Exit Sub
		End If
		' Each of the two cells per row is compared as text, and the first difference ends the
		' load.
		For j = 1 To Answer - 2
			sh_bt.MS1.Row = j
			For i = 1 To 2
				sh_bt.MS1.Col = i
				Input(1, buf)
				If sh_bt.MS1.Text <> buf Then
					MsgBox("Несовпадение данных в таблице базовых точек, строка №" & Str(sh_bt.MS1.Row) & ", значение: " & sh_bt.MS1.Text & ". Загружаемое значение: " & buf & ".", MsgBoxStyle.Exclamation, "Сообщение")
					FileClose(1)
					ms1_ms6()
					ms2_ms7()
					Exit Sub
				End If
			Next 
		Next 
		
		Input(1, Answer)
		' Unlike the base points, the well grid is replaced from the file.
		WellsForm.WellGrid.Rows = Answer
		For j = 1 To Answer - 1
			WellsForm.WellGrid.Row = j
			For i = 0 To 3
				WellsForm.WellGrid.Col = i
				Input(1, buf)
				WellsForm.WellGrid.Text = buf
			Next 
		Next 
		
		On Error GoTo 0
		FileClose(1)
		MsgBox("Файл успешно загружен.", MsgBoxStyle.Information, "Сохранение таблицы марок")
		ms1_ms6()
		ms2_ms7()
		
		Exit Sub
err1: 
		MsgBox("Ошибка чтения файла", MsgBoxStyle.Critical, "Загрузка данных")
		If FreeFile = 2 Then FileClose(1)
		Exit Sub
	End Sub
	
	''' <summary>
	''' Toggles Frame10. When it is shown, fills 16 rows of BaseGrid with the row number and
	''' ibaza1(i, 1). Col flips between 0 and 1 after each row, so even rows get OLE colour 12632319
	''' and odd rows are white.
	''' </summary>
	Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
		Dim j As Short
		Dim i As Short
		Dim col As Short
		
		If Frame10.Visible = True Then
			Frame10.Visible = False
		Else
			Frame10.Visible = True
			col = 0
			For i = 1 To 16
				BaseGrid.Row = i
				For j = 0 To 1
					BaseGrid.Col = j
					If col = 1 Then
						BaseGrid.CellBackColor = ColorTranslator.FromOle(12632319)
					Else
						BaseGrid.CellBackColor = System.Drawing.Color.White
					End If
					If j = 0 Then BaseGrid.Text = Str(i)
					If j > 0 Then BaseGrid.Text = Str(ibaza1(i, j))
				Next 
				col = Math.Abs(col - 1)
			Next 
		End If
	End Sub
	
	''' <summary>
	''' Builds a prefix followed by every cell of columns 0 to 5, each ended by "~", with no row
	''' separator. One data row a…f gives "Zenmetro^001_a~b~c~d~e~f~". Image2_Click relies on there
	''' being six cells per row.
	''' </summary>
	Private Sub Image1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image1.Click
		Dim i As Short
		Dim j As Short
		Dim b As String
		b = "Zenmetro^001_"
		For j = 1 To BoreholeSummaryGrid.Rows - 1
			BoreholeSummaryGrid.Row = j
			For i = 0 To 5
				BoreholeSummaryGrid.Col = i
				b = b & BoreholeSummaryGrid.Text & "~"
			Next 
		Next 
		
		On Error GoTo m1
		My.Computer.Clipboard.Clear()
		My.Computer.Clipboard.SetText(b)
		MsgBox("Таблица скопирована.", MsgBoxStyle.Information, "Таблица")
' Both the success path and the error path end here, so error trapping is switched off before
' leaving.
m2: 
		
		On Error GoTo 0
		Exit Sub
m1: 
		MsgBox("Ошибка работы с буфером обмена.", MsgBoxStyle.Critical, "Буфер")
		GoTo m2
	End Sub
	
	Private Sub Image2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image2.Click
		
		On Error GoTo m1
		Dim b, bais As String
		Dim it As Short
		Dim isp As Short
		Dim bg As String
		
		bg = My.Computer.Clipboard.GetText()
		' Trapping covers only the clipboard read, so m1 reports only that failure.
		On Error GoTo 0
		
		
		If VB.Left(bg, 13) = "Zenmetro^001_" Then
			it = MsgBox("Вставить таблицу из буфера обмена ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Вставка таблицы")
			' 7 is the value MsgBox returns for No.
			If it = 7 Then Exit Sub
		Else
			MsgBox("Буфер обмена не содержит таблицу.", MsgBoxStyle.Exclamation, "Вставка таблицы")
			Exit Sub
		End If
		
		b_contr_skvaj = True
		isp = Len(bg)
		bg = VB.Right(bg, isp - 13)
		bais = ""
		' Two rows leave one empty data row as the first target cell.
		BoreholeSummaryGrid.Rows = 2
		BoreholeSummaryGrid.Col = 0
		BoreholeSummaryGrid.Row = 1
		b_contr_skvaj = True
		
m2: 
		' Each character is removed from bg as it is read. GoTo m2 re-enters the loop, which
		' recomputes Len(bg) over the shorter text. Characters after the last "~" are dropped.
		For it = 1 To Len(bg)
			b = VB.Left(bg, 1)
			bg = VB.Right(bg, Len(bg) - 1)
			If b <> "~" Then
				bais = bais & b
			Else
				BoreholeSummaryGrid.Text = bais
				If BoreholeSummaryGrid.Col < 5 Then
					BoreholeSummaryGrid.Col = BoreholeSummaryGrid.Col + 1
					bais = ""
				ElseIf BoreholeSummaryGrid.Col = 5 Then 
					BoreholeSummaryGrid.Col = 0
					BoreholeSummaryGrid.Rows = BoreholeSummaryGrid.Rows + 1
					BoreholeSummaryGrid.Row = BoreholeSummaryGrid.Row + 1
					bais = ""
				Else
					Exit For
				End If
				GoTo m2
			End If
		Next 
		
		' "a~b~c~d~e~f~" fills row 1, grows Rows to 3 and is trimmed back to 2, so Text3 gets "
		' 1".
		BoreholeSummaryGrid.Rows = BoreholeSummaryGrid.Rows - 1
		Text3.Text = Str(BoreholeSummaryGrid.Rows - 1)
		ms2_ms7()
		checking()
		pris()
		ms_color()
		Text4.Text = "0"
		ris()
		Exit Sub
' Reached only when GetText fails; the grid is left unchanged.
m1: 
		MsgBox("Ошибка работы с буфером обмена.", MsgBoxStyle.Critical, "Буфер")
		
		On Error GoTo 0
	End Sub
End Class
