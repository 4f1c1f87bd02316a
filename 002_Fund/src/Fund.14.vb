' Handles the main form's menus: it sets which file-menu items are enabled when the file menu
' opens, routes indexed menu-array clicks to other routines, toggles a checkable item, and writes
' the marks table to a text file. Save-as reuses the export handler. It clears SaveFilePath first
' and puts the old name back if the handler leaves the path empty. The table save moves the
' current Row and Col of grids on other forms to read their cells, then restores the saved rows.
' The order of WriteLine calls is the file's only layout, so adding or reordering writes changes
' the format.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form
	
    Public WithEvents nevpro As System.Windows.Forms.ToolStripMenuItem
	
	Sub mnufile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnufile.Click
		
		' While Text1(2) is visible, sys9 takes sys8's value and file-menu items 3 and 4 are
		' disabled; otherwise both items are enabled.
		If Text1(2).Visible = True Then
			sys9 = sys8
			
            FileMenuItems(3).Enabled = False
            FileMenuItems(4).Enabled = False
		Else
            FileMenuItems(3).Enabled = True
            FileMenuItems(4).Enabled = True
        End If
		' The marks table item is enabled only when kk is positive, which matches the kk = 0
		' refusal in mnusavetable.
		If kk > 0 Then
			MarksTableMenuItem.Enabled = True
		Else
			MarksTableMenuItem.Enabled = False
		End If
	End Sub
	
	Private Sub mnuSAVEAS_Click()
		'Дальнейшее — стандартная обработка, реализующая сохранение документа вместе
		'с использованием диалога Windows
		Dim g_a As String
		If SaveFilePath <> "" Then
			'Если имя документа известно, сохранение автоматическое
			g_a = SaveFilePath
			' With the path cleared, the export handler runs as it does for an unnamed document.
			SaveFilePath = ""
			_nfi1_3_Click(ExportMenuItem, New System.EventArgs())
			If SaveFilePath = "" Then
				SaveFilePath = g_a
			End If
		Else
			'Если имя файла еще не назначено, воспользоваться диалогом
			If SaveFilePath = "" Then
				_nfi1_3_Click(ExportMenuItem, New System.EventArgs())
			End If
		End If
	End Sub
	
	Sub mrs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LicenseMenuItems.Click
		' GetIndex maps the sender to its position in the menu array: index 0 runs mrs2_Click and
		' index 1 runs mrs1_Click.
		Dim Index As Short = LicenseMenuItems.GetIndex(eventSender)
		If Index = 0 Then
			mrs2_Click()
		End If
		If Index = 1 Then
			mrs1_Click()
		End If
	End Sub
	
	Private Sub MS6_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FlexGrid2.ClickEvent
		FlexGrid2.Visible = False
	End Sub
	
	Private Sub MS7_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GridPictureB.DblClick
		MsgBox("Таблица заполняется автоматически.", MsgBoxStyle.Information, "Справка")
	End Sub
	
	Private Sub Option4_Click(ByRef Index As Short)
	End Sub
	
	Sub nevpro_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nevpro.Click
		If nevpro.Checked = True Then
			nevpro.Checked = False
		Else
			nevpro.Checked = True
		End If
	End Sub
	
	Sub nfi1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FileMenuItems.Click
		' Only indexes 0, 4, 6, 7 and 9 have actions, so other items in this array do nothing
		' here.
		Dim Index As Short = FileMenuItems.GetIndex(eventSender)
		If Index = 0 Then
			nfi_Click()
		End If
		If Index = 4 Then
			mnuSAVEAS_Click()
		End If
		If Index = 6 Then
			mnuloadtable()
		End If
		If Index = 7 Then
			mnusavetable()
		End If
		If Index = 9 Then
			Call Command17_17()
		End If
	End Sub
	
	Private Sub mnusavetable()
		Dim i, j, nuzel As Short
		Dim irow_b, irow_s As Short 'Сохранение текущей строки списка скважин
		' Both guards run before the file is opened, so a refused save creates no file.
		If kk = 0 Then
			MsgBox("Отсутствуют марки.", MsgBoxStyle.Exclamation, "Таблица марок")
			Exit Sub
		End If
		If SaveFilePath = "" Then
			MsgBox("Предварительно сохраните расчет.", MsgBoxStyle.Exclamation, "Таблица марок")
			Exit Sub
		End If
		On Error GoTo Error_Handler
		' The output name replaces the last three characters of SaveFilePath, so "calc.abc"
		' becomes "calc.ftm"; file number 1 is used throughout.
		FileOpen(1, Strings.Left(SaveFilePath, Len(SaveFilePath) - 3) & "ftm", OpenMode.Output)
		
		WriteLine(1, "FD_6.20.2")
		
		WriteLine(1, Combo3.Items.Count)
		For i = 0 To Combo3.Items.Count - 1
			WriteLine(1, VB6.GetItemString(Combo3, i))
		Next i
		WriteLine(1, kk)
		For i = 1 To kk
			WriteLine(1, sname(i))
		Next i
		' The current rows are saved so that the cell walks below can be undone at the end.
		irow_b = skvaj.BoreholeGrid.Row
		irow_s = skvaj.DetailGrid1.Row
		WriteLine(1, skvaj.BoreholeGrid.Rows)
		WriteLine(1, skvaj.DetailGrid1.Rows)
		WriteLine(1, sh_bt.MS1.Rows)
		' The loop stops at Rows - 2 although the full Rows count was written above, so with Rows
		' = 5 only rows 1 to 3 are written.
		For i = 1 To skvaj.BoreholeGrid.Rows - 2
			skvaj.BoreholeGrid.Row = i
			For j = 0 To 3
				skvaj.BoreholeGrid.Col = j
				WriteLine(1, skvaj.BoreholeGrid.Text)
			Next j
		Next i
		For i = 1 To skvaj.BoreholeGrid.Rows - 2
			' Column 1 holds a count n followed by n pairs taken from columns 1+j and 31+j; for n
			' = 2 this writes 2, then columns 2 and 32, then columns 3 and 33.
			WriteLine(1, lskv(i, 1))
			nuzel = lskv(i, 1)
			For j = 1 To nuzel
				WriteLine(1, lskv(i, 1 + j))
				WriteLine(1, lskv(i, 31 + j))
			Next j
		Next i
		
		irow_s = skvaj.DetailGrid1.Row
		For i = 1 To skvaj.BoreholeGrid.Rows - 2
			' Each node here writes five values, taken from the column blocks that start at
			' offsets 1, 31, 61, 91 and 121.
			WriteLine(1, nskv(i, 1))
			nuzel = CShort(nskv(i, 1))
			For j = 1 To nuzel
				WriteLine(1, nskv(i, 1 + j))
				WriteLine(1, nskv(i, 31 + j))
				WriteLine(1, nskv(i, 61 + j))
				WriteLine(1, nskv(i, 91 + j))
				WriteLine(1, nskv(i, 121 + j))
			Next j
		Next i
		For i = 1 To skvaj.DetailGrid1.Rows - 2
			skvaj.DetailGrid1.Row = i
			For j = 1 To 15
				skvaj.DetailGrid1.Col = j
				WriteLine(1, skvaj.DetailGrid1.Text)
			Next j
		Next i
		
		For i = 1 To sh_bt.MS1.Rows - 2
			sh_bt.MS1.Row = i
			For j = 1 To 3
				' The third value comes from column 4, so column 3 is skipped.
				If j = 3 Then
					sh_bt.MS1.Col = 4
				Else
					sh_bt.MS1.Col = j
				End If
				WriteLine(1, sh_bt.MS1.Text)
			Next j
		Next i
		
		'Для забоя
		WriteLine(1, sh_f.FoundationGrid.Rows - 1)
		For i = 1 To sh_f.FoundationGrid.Rows - 1
			sh_f.FoundationGrid.Row = i
			For j = 0 To 7
				sh_f.FoundationGrid.Col = j
				WriteLine(1, sh_f.FoundationGrid.Text)
			Next j
		Next i
		
		'Для полезки
		WriteLine(1, polez.MS2.Rows - 1)
		For i = 1 To polez.MS2.Rows - 1
			polez.MS2.Row = i
			For j = 0 To 27
				polez.MS2.Col = j
				WriteLine(1, polez.MS2.Text)
			Next j
		Next i
		For i = 1 To kk
			WriteLine(1, sname(i))
		Next i
		For i = 1 To kk
			For j = 1 To 168
				WriteLine(1, f(i, j))
			Next j
		Next i
		For i = 1 To kk
			For j = 1 To 7
				WriteLine(1, sgem(i, j))
				' For each of the 7 columns, an sgem value and a _loadTable value are written
				' alternately.
				WriteLine(1, _loadTable(i, j))
			Next j
		Next i
		For i = 1 To kk
			For j = 1 To 12
				WriteLine(1, GemPrices(i, j)) 'новый расчет РМ от пород
			Next j
		Next i
		For i = 1 To kk
			For j = 1 To 15
				WriteLine(1, igemp(i, j))
			Next j
		Next i
		For i = 1 To kk
			WriteLine(1, ltip(i))
			WriteLine(1, skv(i))
			WriteLine(1, likisp(i, 1))
			WriteLine(1, likisp(i, 2))
		Next i
		WriteLine(1, kolpod.List1.Items.Count)
		For i = 1 To kolpod.List1.Items.Count
			WriteLine(1, VB6.GetItemString(kolpod.List1, i - 1))
		Next i
		For i = 1 To kk
			WriteLine(1, sfm(i, 1))
			WriteLine(1, sfm(i, 2))
			WriteLine(1, sfm(i, 3))
			WriteLine(1, sfm(i, 4))
			WriteLine(1, sfm(i, 5))
		Next i
		For i = 1 To kk
			WriteLine(1, sfm(i, 6))
		Next i
		
		For i = 1 To kk
			For j = 1 To 7
				WriteLine(1, sgem_z(i, j))
			Next j
		Next i
		' Rows are restored only on success; after an error, control jumps to Error_Handler and
		' the grids keep the rows the walk left them on.
		skvaj.BoreholeGrid.Row = irow_b
		skvaj.DetailGrid1.Row = irow_s
		On Error GoTo 0
		FileClose(1)
		
		MsgBox("Файл " & Strings.Left(SaveFilePath, Len(SaveFilePath) - 3) & "ftm успешно создан.", MsgBoxStyle.Information, "Сохранение таблицы марок")
98:
		Exit Sub
Error_Handler: 
		MsgBox("Ошибка записи файла", MsgBoxStyle.Critical, "Сохранение данных")
		' FreeFile returns the lowest unused file number, so a result of 2 means number 1 is still
		' open and must be closed.
		If FreeFile() = 2 Then
			FileClose(1) 'Закрыть открытый файл
		End If
	End Sub
End Class
