' Saves the current project to a text file when the export menu item is clicked, using the Visual
' Basic numbered-file functions. On the first save it asks for a path through the save dialog. It
' then copies the temporary working files beside the project and keeps a day backup and a rotating
' set of numbered backups of the previous file. Finally it empties the project file and writes
' settings, grid cells and array values with WriteLine in one fixed order. The writes read shared
' state (the record count kk, the path fields, many arrays) and controls on this and several other
' forms, and the order of the writes is the file layout: adding, dropping or moving one write
' shifts every value after it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.IO
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form
	
	'Элементы самого верхнего меню начало
	Private Sub _nfi1_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportMenuItem.Click
		
		' Short counters: a loop bound above 32767, such as a kk or a grid row count that large,
		' would overflow them.
		Dim k As Short
		Dim j As Short
		Dim l, g, d, fl As Short
		
		' Holds the description suffix added to each cell in the labelled grid sections, and the
		' cell text for the dgv1 rows.
		Dim txt As String
		
		' An empty SaveFilePath means the project has no file yet, so a path is asked for; later
		' saves go straight to the same file.
		If SaveFilePath = "" Then
			getfileOpen.Title = "Cохранение файла"
			getfileSave.Title = "Cохранение файла"
			' Both dialogs get the same title and filter, so the open dialog's FileName and
			' SafeFileName can be used in place of the save dialog's below.
			getfileOpen.Filter = "Фаилы (*.fun)|*.fun|Все файлы (*.*)|*.*"
			getfileSave.Filter = "Фаилы (*.fun)|*.fun|Все файлы (*.*)|*.*"
			' A dialog failure jumps to L6, which resumes at L4 and leaves without saving and
			' without hiding FlexGrid.
			On Error GoTo L6
			' Cancelling ends the handler with nothing written.
			If getfileSave.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
			' The chosen path is copied into the open dialog so that its SafeFileName can supply
			' the bare file name.
			getfileOpen.FileName = getfileSave.FileName
			On Error GoTo 0
			
			SaveFilePath = getfileOpen.FileName
			' sf2 is the file name without its folder; the copies below cut it off SaveFilePath to
			' get the folder and drop its last four characters to get the base name.
			sf2 = getfileOpen.SafeFileName
			If SaveFilePath = "" Then Exit Sub
			
			sys9 = sys8
			
			' From here on the window caption shows the chosen path.
			Me.Text = "ZENMETRO - фундамент ( " & SaveFilePath & " )"
			
		End If
		
		' FlexGrid stays hidden while the file is written; L3 shows it again both after a finished
		' save and after a write error.
		FlexGrid.Visible = False
		
		'На случай если сохраняемся из другой папки
		If wr_p <> 0 Then GoTo L2
		' Reached only when wr_p is 0; a non-zero wr_p skips both the working-file copies and the
		' backups. Under L7 a copy that fails, for example because a temporary file is absent, is
		' passed over by Resume Next and the next copy is tried.
		On Error GoTo L7
		' The folder is SaveFilePath with sf2 cut off, and the base name is sf2 without its last
		' four characters: "C:\p\plan.fun" with sf2 "plan.fun" gives "C:\p\plan.3dk" and
		' "C:\p\plan.pic1". sf2 must be the file-name end of SaveFilePath for this to land beside
		' the project.
		FileCopy(stempdir_ & "3dgm.3k$", VB.Left(SaveFilePath, Len(SaveFilePath) - Len(sf2)) & VB.Left(sf2, Len(sf2) - 4) & ".3dk")
		' Same folder and base name as the copy above, with a different extension for each working
		' file.
		FileCopy(stempdir_ & "3dgm.d$$", VB.Left(SaveFilePath, Len(SaveFilePath) - Len(sf2)) & VB.Left(sf2, Len(sf2) - 4) & ".3dg")
		' The three picture copies get .pic1, .pic2 and .pic3 in that order; the third one is
		' taken from $$$pic4.bmp.
		FileCopy(stempdir_ & "$$$pic1.bmp", VB.Left(SaveFilePath, Len(SaveFilePath) - Len(sf2)) & VB.Left(sf2, Len(sf2) - 4) & ".pic1")
		FileCopy(stempdir_ & "$$$pic2.bmp", VB.Left(SaveFilePath, Len(SaveFilePath) - Len(sf2)) & VB.Left(sf2, Len(sf2) - 4) & ".pic2")
		FileCopy(stempdir_ & "$$$pic4.bmp", VB.Left(SaveFilePath, Len(SaveFilePath) - Len(sf2)) & VB.Left(sf2, Len(sf2) - 4) & ".pic3")
		
		Dim irez As Date
		' From here an exception in the file-time checks jumps to L8, which resumes at L1 and goes
		' on with the numbered backups.
		On Error GoTo L8
		If File.Exists(SaveFilePath) = False Or b_so1b = True Then GoTo L2
		' irez is the file's write time from the previous save, read before this save empties the
		' file; it is compared with the backups' times below.
		irez = File.GetLastWriteTime(SaveFilePath)
		' The day backup .fu0 has the project's path with its last four characters (the extension)
		' dropped: plan.fun gives plan.fu0. When it does not exist it is created at 452.
		If File.Exists(VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu0") = False Then GoTo 452
		' VB.Day gives only the day of the month, so this compares calendar days, not elapsed
		' time: a file last written on the 5th and saved on the 6th gives 1 and refreshes .fu0,
		' while one written on the 6th of an earlier month gives 0. The second test skips the
		' refresh when .fu0 already has the same write time as the project file.
		If Math.Abs(VB.Day(Today) - VB.Day(irez)) >= 1 And irez <> File.GetLastWriteTime(VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu0") Then GoTo 452
L1: 
99: 
		
		' A backup count that Val reads as 0 turns the numbered backups off.
		If Val(BackupCountItem.Text) = 0 Then GoTo L2
		
		' L9 resumes at the next statement, so a failed Kill or FileCopy does not stop the save.
		On Error GoTo L9
		' The slot name uses the last character of Str(irezerv): irezerv 3 gives " 3", so plan.fun
		' is backed up to plan.fu3. If that slot already has the project file's write time, the
		' current file is already there and no slot is used up.
		If irez = File.GetLastWriteTime(VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu" & VB.Right(Str(irezerv), 1)) Then GoTo L2
		' The old slot file is removed first; when it does not exist the error is passed over
		' through L9 and the copy still runs.
		Kill(VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu" & VB.Right(Str(irezerv), 1))
		FileCopy(SaveFilePath, VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu" & VB.Right(Str(irezerv), 1))
		' Move to the next slot and wrap: with a count of 3 the slots go 1, 2, 3 and back to 1.
		' irezerv is also written into the project file near its end.
		irezerv = irezerv + 1
		If irezerv > Val(BackupCountItem.Text) Then irezerv = 1
		GoTo L2
		
452: 
		' Refreshes the day backup: the old .fu0 is removed (an absent file is passed over) and
		' the current file is copied in its place; control then skips the numbered backups.
		On Error GoTo L9
		Kill(VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu0")
		FileCopy(SaveFilePath, VB.Left(SaveFilePath, Len(SaveFilePath) - 4) & ".fu0")
		GoTo L2
		
L2: 
44: 
		
		'открытие файла на запись
		' From here on, a file that cannot be opened or any write error shows the message and
		' resumes at L3, which closes a partly written file and shows FlexGrid again.
		' OpenMode.Output empties an existing file; the backups above are made before this point.
		On Error GoTo L5
		' File number 1 is fixed, so no other file may be open on that number during the save.
		FileOpen(1, SaveFilePath, OpenMode.Output)
		
		' The record count comes first and the format tag second; every later per-record loop runs
		' j from 1 to kk, so this count fixes how many values each such loop adds.
		WriteLine(1, kk)
		WriteLine(1, "$v$_4")
		' For each record: its name, twenty values f(j,1..20) and seven _loadTable values, 28
		' lines per record.
		For j = 1 To kk
			WriteLine(1, sname(j))
			For k = 1 To 20
				WriteLine(1, f(j, k))
			Next k
			
			'добавляется 15.04.20
			For k = 1 To 7
				WriteLine(1, _loadTable(j, k))
			Next k
		Next j
		
		Dim fkt0, xt0 As Single
		
		' fkt0 and xt0 take f(j,130) and f(j,131) from the record with the smallest f(j,130); the
		' strict < keeps the first record on ties. Example: f(1,130)=5, f(2,130)=3, f(3,130)=3
		' gives fkt0=3 with xt0 from record 2. With kk below 2 the loop does not run and record
		' 1's pair is used.
		fkt0 = f(1, 130)
		xt0 = f(1, 131)
		For j = 2 To kk
			If f(j, 130) < fkt0 Then
				fkt0 = f(j, 130)
				xt0 = f(j, 131)
			End If
		Next j
		
		' WriteLine with several arguments puts them on one comma-separated line, with strings in
		' quotes and Booleans as #TRUE# or #FALSE#, so this is a single multi-field line.
		WriteLine(1, _checkIndex, kmnu, _scrollIndex, _selectedIndex, _maxSideSize, fkt0, xt0)
		WriteLine(1, InputTextBox3(1).Visible, ActionMenuItem.Checked, DfgdgMenuItem.Checked, AdvancedViewMenuItem.Checked)
		WriteLine(1, Image1.Visible, PanelButton6.Visible, PanelButton7.Visible, PanelButton8.Visible, PanelButton9.Visible)
		WriteLine(1, Label3(18).Visible, Label3(19).Visible, Label3(20).Visible, Label3(21).Visible)
		
		' Sixteen check states, one for each GradeMenuItems entry 1 to 16.
		For l = 1 To 16
			WriteLine(1, GradeMenuItems(l).Checked)
		Next l
		
		' LoadGrid is read through its current cell: setting Row and Col moves the selection, then
		' Text gives that cell. Rows 1–11 times columns 1–9, row by row, are 99 values; columns
		' 10–12 come later in their own block.
		For l = 1 To 11
			For k = 1 To 9
				LoadGrid.Col = k
				LoadGrid.Row = l
				WriteLine(1, LoadGrid.Text)
			Next k
		Next l
		
		For j = 1 To kk
			WriteLine(1, ltip(j))
		Next j
		
		' Here the count written is Rows itself, header row included, while the loop writes rows 1
		' to Rows−1 with four cells each: a header plus 3 data rows writes 4, then 12 cells. Some
		' grids below write Rows−1 instead, so each count has to be read with the rule of its own
		' write.
		WriteLine(1, BoreholeGrid.Rows)
		For l = 1 To BoreholeGrid.Rows - 1
			BoreholeGrid.Row = l
			BoreholeGrid.Col = 0
			WriteLine(1, BoreholeGrid.Text)
			BoreholeGrid.Col = 1
			WriteLine(1, BoreholeGrid.Text)
			BoreholeGrid.Col = 2
			WriteLine(1, BoreholeGrid.Text)
			BoreholeGrid.Col = 3
			WriteLine(1, BoreholeGrid.Text)
		Next l
		
		WriteLine(1, lraz, lrazk)
		
		WriteLine(1, Command10.Text)
		
		WriteLine(1, lxmin, lxmax, lymin, lymax)
		
		' Columns 21–22 for each record. The f columns are spread over many blocks through the
		' file, and each block keeps its own place in the sequence.
		For j = 1 To kk
			For k = 21 To 22
				WriteLine(1, f(j, k))
			Next k
		Next j
		
		WriteLine(1, KprMenuItem.Text)
		
		' A second copy of the same text: the layout has two slots in a row for it.
		WriteLine(1, KprMenuItem.Text)
		WriteLine(1, MvvsMenuItem.Text)
		WriteLine(1, MvssMenuItem.Text)
		WriteLine(1, LabelMenu.Text)
		WriteLine(1, MvvsMenuItem.Enabled)
		WriteLine(1, MvssMenuItem.Enabled)
		WriteLine(1, shivs.Text)
		
		' The remaining LoadGrid columns 10–12 for the same 11 rows, 33 values.
		For l = 1 To 11
			For k = 10 To 12
				LoadGrid.Col = k
				LoadGrid.Row = l
				WriteLine(1, LoadGrid.Text)
			Next k
		Next l
		
		WriteLine(1, RbLabelItem.Text)
		WriteLine(1, RbtLabelItem.Text)
		WriteLine(1, DepthMenuItem.Text)
		WriteLine(1, ZsavoMenuItem.Text)
		WriteLine(1, MenuItem07.Checked)
		WriteLine(1, FlagOptionOne.Checked)
		WriteLine(1, MenuItem05.Text)
		WriteLine(1, ColumnStepMenuItem.Text)
		WriteLine(1, AutoMomentMenuItem.Checked)
		WriteLine(1, Check1(0).CheckState)
		WriteLine(1, Check1(1).CheckState)
		WriteLine(1, MenuItem06.Text)
		WriteLine(1, Check1(2).CheckState)
		' Column 1, rows 1–7 of GridFive, one value each.
		GridFive.Col = 1
		GridFive.Row = 1
		WriteLine(1, GridFive.Text)
		GridFive.Row = 2
		WriteLine(1, GridFive.Text)
		GridFive.Row = 3
		WriteLine(1, GridFive.Text)
		GridFive.Row = 4
		WriteLine(1, GridFive.Text)
		GridFive.Row = 5
		WriteLine(1, GridFive.Text)
		GridFive.Row = 6
		WriteLine(1, GridFive.Text)
		GridFive.Row = 7
		WriteLine(1, GridFive.Text)
		WriteLine(1, LoadMenuItem.Text)
		WriteLine(1, MenuItem14.Checked)
		WriteLine(1, Text5(0).Text)
		WriteLine(1, Text5(1).Text)
		WriteLine(1, Text5(2).Text)
		
		WriteLine(1, Command11.Text)
		
		For j = 1 To kk
			For k = 23 To 28
				WriteLine(1, f(j, k))
			Next k
		Next j
		
		WriteLine(1, DcsdMenuItem.Text)
		
		WriteLine(1, DcreMenuItem.Text)
		
		WriteLine(1, ModulusMenuItems(1).Text)
		
		' Four Text17 boxes, indexes 0–3.
		For k = 0 To 3
			WriteLine(1, Text17(k).Text)
		Next k
		
		WriteLine(1, ModeMenuItems(0).Text)
		WriteLine(1, ModeMenuItems(1).Text)
		WriteLine(1, ModeMenuItems(3).Text)
		WriteLine(1, ModeMenuItems(5).Checked)
		
		WriteLine(1, EwddMenuItem.Text)
		For j = 1 To kk
			WriteLine(1, f(j, 29))
		Next j
		WriteLine(1, ManualRMenuItem.Checked)
		WriteLine(1, rfrefe.Checked)
		WriteLine(1, MenuItem17.Checked)
		WriteLine(1, Frame6.Visible)
		WriteLine(1, Frame12.Visible)
		WriteLine(1, Frame2.Visible)
		
		WriteLine(1, Check2.CheckState)
		WriteLine(1, Text6(2).Text)
		WriteLine(1, Option2.Checked)
		WriteLine(1, Option3.Checked)
		WriteLine(1, Label14(0).Enabled)
		WriteLine(1, Label15.Enabled)
		WriteLine(1, Text6(0).ReadOnly)
		WriteLine(1, Text6(1).ReadOnly)
		WriteLine(1, Text6(0).Text)
		WriteLine(1, Text6(1).Text)
		
		WriteLine(1, Frame11.Enabled)
		WriteLine(1, Text6(3).Text)
		WriteLine(1, Text6(4).Text)
		WriteLine(1, Text6(5).Text)
		WriteLine(1, Text6(6).Text)
		
		' GridPictureB writes Rows (header included), then columns 0–5 of each data row. Its
		' columns 6–8 follow after a group of other settings and use the same Rows, so the row
		' count must not change between the two loops.
		WriteLine(1, GridPictureB.Rows)
		For j = 1 To GridPictureB.Rows - 1
			For k = 0 To 5
				GridPictureB.Col = k
				GridPictureB.Row = j
				WriteLine(1, GridPictureB.Text)
			Next k
		Next j
		
		WriteLine(1, Check3.CheckState)
		WriteLine(1, skvaj.Text7.Text)
		WriteLine(1, skvaj.Text8.Text)
		WriteLine(1, vfgrer.Checked)
		WriteLine(1, Label23(0).Visible)
		WriteLine(1, sseemm.Enabled)
		WriteLine(1, seys6(6).Checked)
		WriteLine(1, seys6(7).Checked)
		WriteLine(1, seys6(8).Checked)
		WriteLine(1, seys6(9).Checked)
		WriteLine(1, seys1.Checked)
		WriteLine(1, seys2.Checked)
		WriteLine(1, seys3.Checked)
		WriteLine(1, seys11.Checked)
		WriteLine(1, seys22.Checked)
		WriteLine(1, seys33.Checked)
		
		' Columns 6–8 of the GridPictureB rows written above.
		For j = 1 To GridPictureB.Rows - 1
			For k = 6 To 8
				GridPictureB.Col = k
				GridPictureB.Row = j
				WriteLine(1, GridPictureB.Text)
			Next k
		Next j
		
		WriteLine(1, skvaj.Text9.Text)
		WriteLine(1, Check4.CheckState)
		WriteLine(1, AltSystemModeMenuItem.Checked)
		WriteLine(1, SecondMenuItem.Text)
		WriteLine(1, Label28.Enabled)
		' Label28.Enabled fills two slots in a row.
		WriteLine(1, Label28.Enabled)
		WriteLine(1, Text6(2).Enabled)
		WriteLine(1, SettingsToggleItem.Checked)
		' Both vzv grids: Rows with the header, then columns 0–5 for each data row.
		WriteLine(1, vzv.LayerGrid1.Rows)
		For j = 1 To vzv.LayerGrid1.Rows - 1
			For k = 0 To 5
				vzv.LayerGrid1.Col = k
				vzv.LayerGrid1.Row = j
				WriteLine(1, vzv.LayerGrid1.Text)
			Next k
		Next j
		WriteLine(1, vzv.LayerGrid2.Rows)
		For j = 1 To vzv.LayerGrid2.Rows - 1
			For k = 0 To 5
				vzv.LayerGrid2.Col = k
				vzv.LayerGrid2.Row = j
				WriteLine(1, vzv.LayerGrid2.Text)
			Next k
		Next j
		
		For j = 1 To kk
			WriteLine(1, f(j, 30))
		Next j
		
		' Seven sgem values per record.
		For j = 1 To kk
			For k = 1 To 7
				WriteLine(1, sgem(j, k))
			Next k
		Next j
		
		WriteLine(1, deded.Checked)
		WriteLine(1, erfeh.Enabled)
		
		WriteLine(1, os.Frame2.Enabled)
		WriteLine(1, os.Frame3.Enabled)
		WriteLine(1, os.Frame5.Enabled)
		WriteLine(1, os.Label1.Enabled)
		WriteLine(1, os.Label2.Enabled)
		WriteLine(1, os.Label4.Enabled)
		WriteLine(1, os.Label3.Enabled)
		WriteLine(1, os.Text1.Enabled)
		WriteLine(1, os.Text3.Enabled)
		WriteLine(1, os.Text4.Enabled)
		WriteLine(1, os.Command10.Enabled)
		WriteLine(1, os.Option1.Enabled)
		WriteLine(1, os.Option2.Enabled)
		WriteLine(1, os.Check3.Enabled)
		WriteLine(1, os.Check4.Enabled)
		WriteLine(1, os.Check6.Enabled)
		WriteLine(1, os.Text1.Text)
		WriteLine(1, os.Text3.Text)
		WriteLine(1, os.Text4.Text)
		WriteLine(1, os.Text5.Text)
		WriteLine(1, os.Option1.Checked)
		WriteLine(1, os.Option2.Checked)
		WriteLine(1, os.Option3.Checked)
		WriteLine(1, os.Option4.Checked)
		WriteLine(1, os.Option6.Checked)
		WriteLine(1, os.Check1.CheckState)
		WriteLine(1, os.Check2.CheckState)
		WriteLine(1, os.Check3.CheckState)
		WriteLine(1, os.Check4.CheckState)
		WriteLine(1, os.Check5.CheckState)
		WriteLine(1, os.Check6.CheckState)
		' os.ms1 writes Rows and then eight columns, 0–7, for each data row; os.MS2 below has six.
		WriteLine(1, os.ms1.Rows)
		
		For j = 1 To os.ms1.Rows - 1
			For k = 0 To 7
				os.ms1.Col = k
				os.ms1.Row = j
				WriteLine(1, os.ms1.Text)
			Next k
		Next j
		
		WriteLine(1, os.MS2.Rows)
		For j = 1 To os.MS2.Rows - 1
			For k = 0 To 5
				os.MS2.Col = k
				os.MS2.Row = j
				WriteLine(1, os.MS2.Text)
			Next k
		Next j
		
		' Three f columns interleaved by record: f(1,31), f(1,32), f(1,33), then the same three
		' for record 2, and so on.
		For j = 1 To kk
			WriteLine(1, f(j, 31))
			WriteLine(1, f(j, 32))
			WriteLine(1, f(j, 33))
		Next j
		
		WriteLine(1, os.Text5.Enabled)
		WriteLine(1, os.Text2.Text)
		
		' Four f values and the skv entry for each record, interleaved by record.
		For j = 1 To kk
			WriteLine(1, f(j, 34))
			WriteLine(1, f(j, 35))
			WriteLine(1, f(j, 36))
			WriteLine(1, f(j, 37))
			WriteLine(1, skv(j))
		Next j
		
		For j = 1 To kk
			WriteLine(1, f(j, 38))
		Next j
		
		WriteLine(1, skvaj.Text1.Text)
		WriteLine(1, skvaj.Check4.CheckState)
		' For skvaj.BoreholeGrid the count is Rows−1, data rows only. Each data row then takes
		' three cells, 61 lskv and 151 nskv values: 3 + 61 + 151 = 215 lines per row.
		WriteLine(1, skvaj.BoreholeGrid.Rows - 1)
		For j = 1 To skvaj.BoreholeGrid.Rows - 1
			skvaj.BoreholeGrid.Row = j
			skvaj.BoreholeGrid.Col = 0
			WriteLine(1, skvaj.BoreholeGrid.Text)
			skvaj.BoreholeGrid.Col = 1
			WriteLine(1, skvaj.BoreholeGrid.Text)
			skvaj.BoreholeGrid.Col = 2
			WriteLine(1, skvaj.BoreholeGrid.Text)
			For k = 1 To 61
				WriteLine(1, lskv(j, k))
			Next k
			For k = 1 To 151
				WriteLine(1, nskv(j, k))
			Next k
		Next j
		
		' DetailGrid1 columns 0–12 here, 13 per data row; columns 13 to 19 are written further
		' down, one column at a time over the same rows.
		WriteLine(1, skvaj.DetailGrid1.Rows - 1)
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			For k = 0 To 12
				skvaj.DetailGrid1.Col = k
				WriteLine(1, skvaj.DetailGrid1.Text)
			Next k
		Next j
		
		' Data-row count, then six cells for each row.
		WriteLine(1, skvaj.BoreholeSummaryGrid.Rows - 1)
		For j = 1 To skvaj.BoreholeSummaryGrid.Rows - 1
			skvaj.BoreholeSummaryGrid.Row = j
			For k = 0 To 5
				skvaj.BoreholeSummaryGrid.Col = k
				WriteLine(1, skvaj.BoreholeSummaryGrid.Text)
			Next k
		Next j
		
		WriteLine(1, skvaj.Text2.Text)
		WriteLine(1, skvaj.Text4.Text)
		
		WriteLine(1, nevpro.Checked)
		WriteLine(1, MenuItem21.Text)
		' Start of the first labelled section; each section sits between a ###>>> start line and
		' an end line.
		WriteLine(1, "###>>>1_Zenmetro_base_point_start")
		' The count is written inside a text line with a description. Str puts a leading space
		' before a non-negative number, so 3 data rows write " 3 - ..." and the number sits at the
		' front of the string.
		WriteLine(1, Str(sh_bt.MS1.Rows - 1) & " - количество базовых точек (строк)")
		For j = 1 To sh_bt.MS1.Rows - 1
			sh_bt.MS1.Row = j
			For k = 0 To 3
				sh_bt.MS1.Col = k
				'изменено 12.09.19
				If (k = 0) Then txt = " >>> номер точки"
				If (k = 1) Then txt = " >>> координата Х точки"
				If (k = 2) Then txt = " >>> координата Y точки"
				If (k = 3) Then txt = " >>> прорисовка точки"
				WriteLine(1, sh_bt.MS1.Text & txt)
			Next k
		Next j
		WriteLine(1, "###>>>1_Zenmetro_base_point_end")
		
		WriteLine(1, "###>>>2_Zenmetro_axes_start")
		WriteLine(1, Str(AxesForm.MS1.Rows - 1) & " - количество осей (строк)")
		For j = 1 To AxesForm.MS1.Rows - 1
			AxesForm.MS1.Row = j
			For k = 0 To 3
				AxesForm.MS1.Col = k
				'изменено 12.09.19
				If (k = 0) Then txt = " >>> имя"
				If (k = 1) Then txt = " >>> базовая точка"
				If (k = 2) Then txt = " >>> привязка"
				If (k = 3) Then txt = " >>> расположение"
				WriteLine(1, AxesForm.MS1.Text & txt)
			Next k
		Next j
		WriteLine(1, "###>>>2_Zenmetro_axes_end")
		
		WriteLine(1, "###>>>3_Zenmetro_hole_start")
		' Unlike the two sections above, this count is Rows with the header row included, while
		' the loop still covers rows 1 to Rows−1.
		WriteLine(1, Str(WellsForm.WellGrid.Rows) & " - количество скважин (строк)")
		For j = 1 To WellsForm.WellGrid.Rows - 1
			WellsForm.WellGrid.Row = j
			For k = 0 To 3
				WellsForm.WellGrid.Col = k
				If (k = 0) Then txt = " >>> номер скважины"
				If (k = 1) Then txt = " >>> базовая точка"
				If (k = 2) Then txt = " >>> привязка Х"
				If (k = 3) Then txt = " >>> привязка Y"
				WriteLine(1, WellsForm.WellGrid.Text & txt)
			Next k
		Next j
		WriteLine(1, "###>>>3_Zenmetro_hole_end")
		
		WriteLine(1, "###>>>4_Zenmetro_fund_start")
		' This count also includes the header row.
		WriteLine(1, Str(sh_f.FoundationGrid.Rows) & " - количество фундаментов (строк)")
		For j = 1 To sh_f.FoundationGrid.Rows - 1
			sh_f.FoundationGrid.Row = j
			For k = 0 To 3
				sh_f.FoundationGrid.Col = k
				If (k = 0) Then txt = " >>> марка фундамента"
				If (k = 1) Then txt = " >>> базовая точка"
				If (k = 2) Then txt = " >>> привязка Х"
				If (k = 3) Then txt = " >>> привязка Y"
				WriteLine(1, sh_f.FoundationGrid.Text & txt)
			Next k
		Next j
		WriteLine(1, "###>>>4_Zenmetro_fund_end")
		
		
		' igemp columns 1–6, two lines of three fields per record; columns 7–9 and 10–15 follow
		' further down.
		For j = 1 To kk
			WriteLine(1, igemp(j, 1), igemp(j, 2), igemp(j, 3))
			WriteLine(1, igemp(j, 4), igemp(j, 5), igemp(j, 6))
		Next j
		
		For j = 1 To kk
			' Two likisp values per record on one line.
			WriteLine(1, likisp(j, 1), likisp(j, 2))
		Next j
		
		' A line holding one space takes a slot of its own between the blocks.
		WriteLine(1, " ")
		WriteLine(1, EdwfrwMenuItem.Text)
		WriteLine(1, mpro1.Text)
		' Column 13 of DetailGrid1 is stored as each cell's background colour, turned into an
		' integer by ColorTranslator.ToOle, one per data row.
		skvaj.DetailGrid1.Col = 13
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			WriteLine(1, ColorTranslator.ToOle(skvaj.DetailGrid1.CellBackColor))
		Next j
		WriteLine(1, PlanForm.Ch1.CheckState)
		For j = 1 To kk
			WriteLine(1, igemp(j, 7), igemp(j, 8), igemp(j, 9))
		Next j
		WriteLine(1, PlanForm.ch2.CheckState)
		For j = 1 To kk
			WriteLine(1, igemp(j, 10), igemp(j, 11), igemp(j, 12))
			WriteLine(1, igemp(j, 13), igemp(j, 14), igemp(j, 15))
		Next j
		WriteLine(1, KstMenuItem.Text)
		WriteLine(1, ererw.Checked)
		
		WriteLine(1, os.Check7.CheckState)
		WriteLine(1, ModeMenuItems(7).Checked)
		WriteLine(1, os.Check8.CheckState)
		WriteLine(1, FlagOptionTwo.Checked)
		skvaj.DetailGrid1.Col = 14
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			WriteLine(1, skvaj.DetailGrid1.Text)
		Next j
		WriteLine(1, IeuMenuItem.Text)
		WriteLine(1, IeuMenuItemOne.Text)
		
		WriteLine(1, Text5(3).Text)
		WriteLine(1, LicenseMenuItems(1).Text)
		
		WriteLine(1, _minSideSize)
		' polez.MS2: data-row count, then 28 columns, 0–27, for each row.
		WriteLine(1, polez.MS2.Rows - 1)
		For j = 1 To polez.MS2.Rows - 1
			polez.MS2.Row = j
			For k = 0 To 27
				polez.MS2.Col = k
				WriteLine(1, polez.MS2.Text)
			Next k
		Next j
		' f columns 39–49 (11 values) and then 50–54 (5 values) for each record, in two separate
		' passes over all records.
		For j = 1 To kk
			For k = 39 To 49
				WriteLine(1, f(j, k))
			Next k
		Next j
		
		For j = 1 To kk
			For k = 50 To 54
				WriteLine(1, f(j, k))
			Next k
		Next j
		skvaj.DetailGrid1.Col = 15
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			WriteLine(1, skvaj.DetailGrid1.Text)
		Next j
		WriteLine(1, MenuItem03.Checked)
		WriteLine(1, polez.Command2.Text)
		For j = 1 To kk
			For k = 55 To 64
				WriteLine(1, f(j, k))
			Next k
		Next j
		WriteLine(1, MproMenuItem.Text)
		For j = 1 To kk
			For k = 65 To 68
				WriteLine(1, f(j, k))
			Next k
		Next j
		For j = 1 To kk
			For k = 69 To 69
				WriteLine(1, f(j, k))
			Next k
		Next j
		WriteLine(1, os.Check9.CheckState)
		WriteLine(1, os.Check10.CheckState)
		' Column 3 of skvaj.BoreholeGrid, one per data row; columns 0–2 went out with the lskv and
		' nskv block above.
		For j = 1 To skvaj.BoreholeGrid.Rows - 1
			skvaj.BoreholeGrid.Row = j
			skvaj.BoreholeGrid.Col = 3
			WriteLine(1, skvaj.BoreholeGrid.Text)
		Next j
		
		WriteLine(1, skvaj.Text6.Text)
		WriteLine(1, CheckedMenuItem.Checked)
		' The result section writes two fields per line, a formatted value and its label. "0.0##"
		' shows at least one decimal and at most three: 2 gives 2.0 and 1.23456 gives 1.235;
		' "0.0#####" keeps up to six decimals and "0" rounds to a whole number. Format uses the
		' current culture's decimal separator.
		WriteLine(1, "###>>>5_Zenmetro_result_data_start")
		For j = 1 To kk
			WriteLine(1, sname(j), "марка")
			WriteLine(1, Format(f(j, 2), "0.0##"), "Аmin,м")
			WriteLine(1, Format(f(j, 1), "0.0##"), "Bmin,м")
			WriteLine(1, Format(f(j, 3), "0.0##"), "высота фундамента,м")
			WriteLine(1, Format(f(j, 16), "0.0##"), "заглубление фундамента,м")
			WriteLine(1, Format(f(j, 38), "0.0##"), "относит. отметка верха,м")
			WriteLine(1, Format(f(j, 4), "0.0##"), "усредненный вес грунта,т/м3")
			WriteLine(1, Format(f(j, 34), "0.0##"), "полезная на поверхности,т/м2")
			WriteLine(1, Format(f(j, 5), "0.0##"), "Р,т")
			WriteLine(1, Format(f(j, 6), "0.0##"), "Ма,тм")
			WriteLine(1, Format(f(j, 7), "0.0##"), "Мb,тм")
			WriteLine(1, Format(f(j, 8), "0.0##"), "Та,т")
			WriteLine(1, Format(f(j, 9), "0.0##"), "Тb,т")
			WriteLine(1, Format(f(j, 10), "0.0##"), "Rгрунта,т/м2")
			WriteLine(1, Format(f(j, 11), "0.0##"), "Gmax,т/м2")
			WriteLine(1, Format(f(j, 12), "0.0##"), "Gmin,т/м2")
			WriteLine(1, Format(f(j, 14), "0.0##"), "Сторона А,м")
			WriteLine(1, Format(f(j, 13), "0.0##"), "Сторона В,м")
			WriteLine(1, Format(f(j, 31), "0.0##"), "осадка,мм")
			WriteLine(1, Format(f(j, 32), "0.0#####"), "крен Ма")
			WriteLine(1, Format(f(j, 33), "0.0#####"), "крен Мb")
			WriteLine(1, Format(f(j, 15), "0.0#####"), "Допустимый отрыв в %")
			WriteLine(1, Format(f(j, 19), "0"), "Подколонник, А")
			WriteLine(1, Format(f(j, 20), "0"), "Подколонник, B")
			WriteLine(1, Format(f(j, 21), "0"), "Подколонник, da")
			WriteLine(1, Format(f(j, 22), "0"), "Подколонник, db")
		Next j
		WriteLine(1, "###>>>5_Zenmetro_result_data_end")
		
		WriteLine(1, os.Check11.CheckState)
		WriteLine(1, os.Text6(0).Text)
		WriteLine(1, os.Text6(1).Text)
		WriteLine(1, os.Text6(2).Text)
		WriteLine(1, os.Option5(0).Checked)
		WriteLine(1, os.Option5(1).Checked)
		WriteLine(1, os.Option5(2).Checked)
		
		Dim k00, w As Short
		
		' k00 keeps the grid's selected row, because reading cells moves the current row; it is
		' set back after the loop.
		k00 = sh_f.FoundationGrid.Row
		' Columns 4–6 of every foundation row, three values per row.
		For l = 1 To sh_f.FoundationGrid.Rows - 1
			For k = 4 To 6
				sh_f.FoundationGrid.Row = l
				sh_f.FoundationGrid.Col = k
				WriteLine(1, sh_f.FoundationGrid.Text)
			Next k
		Next l
		' With only the header row the loop did not move the selection, so there is nothing to
		' restore.
		If sh_f.FoundationGrid.Rows > 1 Then sh_f.FoundationGrid.Row = k00
		
		' ish_f goes out in three fixed-length chunks at different places: 1–1000 here, then
		' 1001–3000 and 3001–6000 later, 6000 values however many are in use.
		For l = 1 To 1000
			WriteLine(1, ish_f(l))
		Next l
		
		For j = 1 To kk
			For k = 70 To 72
				WriteLine(1, f(j, k))
			Next k
		Next j
		WriteLine(1, kontr_vli)
		WriteLine(1, fkp, fkm, fkt, fkq)
		For j = 1 To kk
			WriteLine(1, f(j, 73))
		Next j
		
		WriteLine(1, lrabzonex1, lrabzonex2, lrabzoney1, lrabzoney2, w)
		' Str of Rows, header included, then eight columns per data row: columns 0–6 as text and
		' column 7 as the cell's background colour integer.
		WriteLine(1, Str(sh_obj.ObjectsGrid.Rows))
		For j = 1 To sh_obj.ObjectsGrid.Rows - 1
			sh_obj.ObjectsGrid.Row = j
			For k = 0 To 7
				sh_obj.ObjectsGrid.Col = k
				If k < 7 Then
					WriteLine(1, sh_obj.ObjectsGrid.Text)
				Else
					WriteLine(1, ColorTranslator.ToOle(sh_obj.ObjectsGrid.CellBackColor))
				End If
			Next k
		Next j
		
		For l = 1001 To 3000
			WriteLine(1, ish_f(l))
		Next l
		' Column 4 of each axes row, added here after columns 0–3 were written in the labelled
		' section.
		For j = 1 To AxesForm.MS1.Rows - 1
			AxesForm.MS1.Row = j
			For k = 4 To 4
				AxesForm.MS1.Col = k
				WriteLine(1, AxesForm.MS1.Text)
			Next k
		Next j
		For j = 1 To kk
			'высото рам
			WriteLine(1, f(j, 74))
		Next j
		' The same save and restore of the selected row as above, now for column 7.
		k00 = sh_f.FoundationGrid.Row
		For l = 1 To sh_f.FoundationGrid.Rows - 1
			For k = 7 To 7
				sh_f.FoundationGrid.Row = l
				sh_f.FoundationGrid.Col = k
				WriteLine(1, sh_f.FoundationGrid.Text)
			Next k
		Next l
		If sh_f.FoundationGrid.Rows > 1 Then sh_f.FoundationGrid.Row = k00
		
		WriteLine(1, osad_vyravn.Text6.Text)
		For j = 1 To kk
			For k = 75 To 78
				WriteLine(1, f(j, k))
			Next k
		Next j
		
		' A list is written as its item count followed by each item's text; GetItemString takes a
		' zero-based index, hence j − 1 in the loops below.
		WriteLine(1, kolpod.List1.Items.Count)
		For k = 0 To kolpod.List1.Items.Count - 1
			WriteLine(1, VB6.GetItemString(kolpod.List1, k))
		Next k
		
		' f columns 79–80 are written for records 1–3000 whatever kk is, two per line; records
		' above 3000 follow much later in their own loop.
		For j = 1 To 3000
			WriteLine(1, f(j, 79), f(j, 80))
		Next j
		
		WriteLine(1, os.Check12.CheckState)
		WriteLine(1, AxesForm.List1.Items.Count)
		For j = 1 To AxesForm.List1.Items.Count
			WriteLine(1, VB6.GetItemString(AxesForm.List1, j - 1))
		Next j
		WriteLine(1, AxesForm.List2.Items.Count)
		For j = 1 To AxesForm.List2.Items.Count
			WriteLine(1, VB6.GetItemString(AxesForm.List2, j - 1))
		Next j
		WriteLine(1, AxesForm.List3.Items.Count)
		For j = 1 To AxesForm.List3.Items.Count
			WriteLine(1, VB6.GetItemString(AxesForm.List3, j - 1))
		Next j
		WriteLine(1, AxesForm.List4.Items.Count)
		For j = 1 To AxesForm.List4.Items.Count
			WriteLine(1, VB6.GetItemString(AxesForm.List4, j - 1))
		Next j
		
		' Colours are stored as OLE colour integers through ColorTranslator.ToOle, and selections
		' as SelectedIndex, which is −1 when nothing is chosen.
		WriteLine(1, ColorTranslator.ToOle(acad.Label1(0).BackColor))
		WriteLine(1, ColorTranslator.ToOle(acad.Label1(1).BackColor))
		WriteLine(1, ColorTranslator.ToOle(acad.Combo1(0).BackColor))
		WriteLine(1, ColorTranslator.ToOle(acad.Combo1(1).BackColor))
		WriteLine(1, acad.Check1.CheckState)
		WriteLine(1, acad.Check2.CheckState)
		WriteLine(1, acad.Combo1(0).SelectedIndex)
		WriteLine(1, acad.Combo1(1).SelectedIndex)
		
		WriteLine(1, acad.Combo3.SelectedIndex)
		WriteLine(1, acad.Check3.CheckState)
		
		WriteLine(1, ColorTranslator.ToOle(acad.Label1(2).BackColor))
		WriteLine(1, ColorTranslator.ToOle(acad.Combo1(2).BackColor))
		WriteLine(1, acad.Combo1(2).SelectedIndex)
		' f(j,81) likewise for the fixed range 1–3000.
		For j = 1 To 3000
			WriteLine(1, f(j, 81))
		Next j
		
		WriteLine(1, Combo3.Items.Count)
		For l = 0 To Combo3.Items.Count - 1
			WriteLine(1, VB6.GetItemString(Combo3, l))
		Next l
		
		For l = 0 To 5
			WriteLine(1, fact_m.Check1(l).CheckState)
		Next l
		
		WriteLine(1, fact_m.Text1.Text)
		WriteLine(1, fact_m.Text2.Text)
		WriteLine(1, fact_m.Text3.Text)
		WriteLine(1, fact_m.Check2.CheckState)
		' Four sfm values per record; columns 5 and 6 follow later in their own loops.
		For j = 1 To kk
			For k = 1 To 4
				WriteLine(1, sfm(j, k))
			Next k
		Next j
		WriteLine(1, acad.Check4.CheckState)
		WriteLine(1, acad.Check5.CheckState)
		
		WriteLine(1, ColorTranslator.ToOle(acad.Label1(3).BackColor))
		WriteLine(1, ColorTranslator.ToOle(acad.Combo1(3).BackColor))
		WriteLine(1, acad.Combo1(3).SelectedIndex)
		WriteLine(1, acad.Text1.Text)
		WriteLine(1, acad.Check6.CheckState)
		' acad.Text2 indexes 0–9 here; index 10 and indexes 11–14 are written further on.
		For k = 0 To 9
			WriteLine(1, acad.Text2(k).Text)
		Next k
		
		' fact_m.Check1 indexes 6–7, after 0–5 above.
		For l = 6 To 7
			WriteLine(1, fact_m.Check1(l).CheckState)
		Next l
		
		For j = 1 To kk
			WriteLine(1, f(j, 82))
		Next j
		For j = 1 To kk
			For k = 83 To 84
				WriteLine(1, f(j, k))
			Next k
		Next j
		
		' The first field is the aut.Combo1 item count, which also bounds every loop over the aut
		' arrays here and further on; the eight variables after it share the line.
		WriteLine(1, aut.Combo1.Items.Count, cf, ckp, cp, ckpl, cpl, ckb, cksh, cb)
		For l = 0 To 21
			WriteLine(1, aut.Text1(l).Text)
		Next l
		' For each aut.Combo1 entry j: two pairs, one value and the list text, then for each g
		' from 1 to 6 fifteen values plus, for fl 1–6, four values each and vbm for fl 1–3; then
		' seven values for each d from 1 to 5. That is 4 + 6 × (15 + 24 + 3) + 35 = 291 lines per
		' entry.
		For j = 1 To aut.Combo1.Items.Count
			WriteLine(1, uos(1, j), uos(2, j))
			WriteLine(1, vraz(j, 1), vraz(j, 2))
			WriteLine(1, vyn(j))
			WriteLine(1, VB6.GetItemString(aut.Combo1, j - 1))
			For g = 1 To 6
				WriteLine(1, k5(j, g))
				WriteLine(1, k6(j, g))
				WriteLine(1, k7(j, g))
				WriteLine(1, k8(j, g))
				WriteLine(1, pa(j, g))
				WriteLine(1, h(j, g))
				WriteLine(1, px(j, g))
				WriteLine(1, py(j, g))
				WriteLine(1, dx(j, g))
				WriteLine(1, dy(j, g))
				WriteLine(1, oy(j, g, 1))
				WriteLine(1, ox(j, g, 1))
				WriteLine(1, oh(j, g, 1))
				WriteLine(1, oo(j, g, 1))
				WriteLine(1, os_(j, g, 1))
				For fl = 1 To 6
					WriteLine(1, hb(j, g, fl))
					WriteLine(1, bx(j, g, fl))
					WriteLine(1, by(j, g, fl))
					WriteLine(1, vb_(j, g, fl))
					' vbm only for fl 1–3 here; fl 4–10 and 11–37 are written in later passes.
					If fl < 4 Then WriteLine(1, vbm(j, g, fl))
				Next fl
			Next g
			For d = 1 To 5
				WriteLine(1, sx_(j, d))
				WriteLine(1, sy_(j, d))
				WriteLine(1, hc(j, d))
				WriteLine(1, k_1(j, d))
				WriteLine(1, k_2(j, d))
				WriteLine(1, k_3(j, d))
				WriteLine(1, k_4(j, d))
			Next d
		Next j
		' Two multi-field lines of settings; the last field of the first line is this form's own
		' Check2, not aut's.
		WriteLine(1, cet, cfil, aut.Option1.Checked, aut.Option2.Checked, aut.Option3.Checked, aut.Option4.Checked, aut.Check1.CheckState, Check2.CheckState)
		WriteLine(1, aut.Combo1.Text, aut.Combo2.Text, cr, cr2)
		WriteLine(1, aut.Combo3.Items.Count)
		For d = 1 To aut.Combo3.Items.Count
			WriteLine(1, VB6.GetItemString(aut.Combo3, d - 1))
		Next d
		For j = 1 To kk
			For k = 85 To 88
				WriteLine(1, f(j, k))
			Next k
		Next j
		
		WriteLine(1, aut.Combo4.Items.Count)
		For d = 1 To aut.Combo4.Items.Count
			WriteLine(1, VB6.GetItemString(aut.Combo4, d - 1))
		Next d
		
		' Rows with the header, then five columns for each data row.
		WriteLine(1, WellsForm.ElevationGrid.Rows)
		For j = 1 To WellsForm.ElevationGrid.Rows - 1
			WellsForm.ElevationGrid.Row = j
			For k = 0 To 4
				WellsForm.ElevationGrid.Col = k
				WriteLine(1, WellsForm.ElevationGrid.Text)
			Next k
		Next j
		
		WriteLine(1, WellsForm.Check1.CheckState)
		WriteLine(1, WellsForm.Check2.CheckState)
		
		' vbm third index 4–10 for every entry and every g from 1 to 6: 7 × 6 = 42 values per
		' entry.
		For j = 1 To aut.Combo1.Items.Count
			For g = 1 To 6
				For fl = 4 To 10
					WriteLine(1, vbm(j, g, fl))
				Next fl
			Next g
		Next j
		
		WriteLine(1, aut.Text1(15).Text)
		For l = 1 To 3
			WriteLine(1, aut.MenuItemsExtra(l).Checked)
		Next l
		
		WriteLine(1, aut.Check2.CheckState)
		WriteLine(1, aut.Check1.CheckState)
		
		WriteLine(1, ColorTranslator.ToOle(acad.Label1(4).BackColor))
		WriteLine(1, ColorTranslator.ToOle(acad.Combo1(6).BackColor))
		WriteLine(1, acad.Combo1(6).SelectedIndex)
		WriteLine(1, acad.Text2(10).Text)
		WriteLine(1, aut.Check3.CheckState)
		
		WriteLine(1, ColorTranslator.ToOle(acad.Label1(5).BackColor))
		
		' Further ranges of the same aut arrays: vbm 11–37 (27 per g), then hb, bx, by and vb_ for
		' 7–24 interleaved by fl, then oy, ox, oh, oo and os_ with third index 2. Each range's
		' place in the sequence is part of the layout, so joining it to an earlier range would
		' move every value after it.
		For j = 1 To aut.Combo1.Items.Count
			For g = 1 To 6
				For fl = 11 To 37
					WriteLine(1, vbm(j, g, fl))
				Next fl
			Next g
		Next j
		For j = 1 To aut.Combo1.Items.Count
			For g = 1 To 6
				For fl = 7 To 24
					WriteLine(1, hb(j, g, fl))
					WriteLine(1, bx(j, g, fl))
					WriteLine(1, by(j, g, fl))
					WriteLine(1, vb_(j, g, fl))
				Next fl
			Next g
		Next j
		For j = 1 To aut.Combo1.Items.Count
			For g = 1 To 6
				WriteLine(1, oy(j, g, 2))
				WriteLine(1, ox(j, g, 2))
				WriteLine(1, oh(j, g, 2))
				WriteLine(1, oo(j, g, 2))
				WriteLine(1, os_(j, g, 2))
			Next g
		Next j
		
		For l = 1 To 5
			WriteLine(1, aut.MenuArrayOne(l).Checked)
		Next l
		
		WriteLine(1, aut.ShowItem1.Text)
		WriteLine(1, aut.ShowItem2.Text)
		WriteLine(1, aut.ShowItem3.Text)
		
		For l = 0 To 4
			WriteLine(1, aut.MenuItemsExit(l).Checked)
		Next l
		
		WriteLine(1, aut.m_shhom.Text)
		WriteLine(1, aut.Option5.Checked)
		WriteLine(1, aut.Option6.Checked)
		For l = 0 To 4
			WriteLine(1, aut.Text2(l).Text)
		Next l
		
		WriteLine(1, aut.Text2(4).Visible)
		WriteLine(1, aut.Image2.Visible)
		WriteLine(1, aut.Image3.Visible)
		
		WriteLine(1, aut.RoundToStepMenuItem.Checked)
		WriteLine(1, aut.UtilMenuItem.Text)
		
		For j = 1 To kk
			WriteLine(1, f(j, 89))
		Next j
		For j = 1 To kk
			WriteLine(1, f(j, 90))
		Next j
		WriteLine(1, skvaj.DetailGrid1.Visible)
		WriteLine(1, skvaj.BackupGrid.Visible)
		WriteLine(1, skvaj.BoreholeSummaryGrid.Visible)
		WriteLine(1, skvaj.BoreholeDetailGrid.Visible)
		
		WriteLine(1, Label34(1).Text)
		WriteLine(1, ColorTranslator.ToOle(Label34(1).BackColor))
		
		' ibaza1 as 16 lines of four fields, then ibaza2 indexes 0–138 (139 lines); indexes 165,
		' 163 and 164 come later in that order.
		For l = 1 To 16
			WriteLine(1, ibaza1(l, 1), ibaza1(l, 2), ibaza1(l, 3), ibaza1(l, 4))
		Next l
		
		For l = 0 To 138
			WriteLine(1, ibaza2(l))
		Next l
		
		WriteLine(1, ms_vis)
		
		For j = 1 To kk
			WriteLine(1, f(j, 91))
		Next j
		
		For k = 11 To 14
			WriteLine(1, acad.Text2(k).Text)
		Next k
		WriteLine(1, aut.FilterItem.Text)
		WriteLine(1, aut.WindowItem.Text)
		WriteLine(1, aut.FileOpenMenuItem.Text)
		WriteLine(1, aut.WindowCascadeMenuItem.Text)
		WriteLine(1, aut.FileExitMenuItem.Text)
		WriteLine(1, aut.WindowTileMenuItem.Text)
		WriteLine(1, ibaza2(165))
		WriteLine(1, ibaza2(163))
		WriteLine(1, ibaza2(164))
		WriteLine(1, jest.Text1.Text)
		WriteLine(1, jest.Option1.Checked)
		WriteLine(1, jest.Option2.Checked)
		WriteLine(1, jest.Option3.Checked)
		WriteLine(1, jest.Option4.Checked)
		WriteLine(1, jest.Option5.Checked)
		WriteLine(1, jest.Option6.Checked)
		WriteLine(1, jest.Option7.Checked)
		WriteLine(1, jest.Option8.Checked)
		WriteLine(1, jest.Check1.CheckState)
		WriteLine(1, jest.Check2.CheckState)
		WriteLine(1, jest.Check3.CheckState)
		WriteLine(1, jest.Check4.CheckState)
		WriteLine(1, jest.Check5.CheckState)
		' sortd indexes 0–13, 14 values.
		For l = 0 To 13
			WriteLine(1, sortd(l))
		Next l
		For j = 1 To kk
			WriteLine(1, f(j, 92))
			WriteLine(1, f(j, 93))
			WriteLine(1, f(j, 94))
		Next j
		
		'<30.09.2020> auto_tb1>
		WriteLine(1, auto_tb1)
		WriteLine(1, auto_tb2)
		WriteLine(1, auto_tb3)
		WriteLine(1, auto_tb4)
		WriteLine(1, auto_ch1)
		WriteLine(1, auto_cb1)
		WriteLine(1, auto_cb2)
		WriteLine(1, auto_cb3)
		' Column 4 of each base-point row, after columns 0–3 were written in the labelled section.
		For j = 1 To sh_bt.MS1.Rows - 1
			sh_bt.MS1.Row = j
			For k = 4 To 4
				sh_bt.MS1.Col = k
				WriteLine(1, sh_bt.MS1.Text)
			Next k
		Next j
		'</30.09.2020> auto_tb1>
		
		WriteLine(1, AxesForm.List5.Items.Count)
		For j = 1 To AxesForm.List5.Items.Count
			WriteLine(1, VB6.GetItemString(AxesForm.List5, j - 1))
		Next j
		WriteLine(1, AxesForm.List6.Items.Count)
		For j = 1 To AxesForm.List6.Items.Count
			WriteLine(1, VB6.GetItemString(AxesForm.List6, j - 1))
		Next j
		WriteLine(1, AxesForm.List7.Items.Count)
		For j = 1 To AxesForm.List7.Items.Count
			WriteLine(1, VB6.GetItemString(AxesForm.List7, j - 1))
		Next j
		WriteLine(1, AxesForm.List8.Items.Count)
		For j = 1 To AxesForm.List8.Items.Count
			WriteLine(1, VB6.GetItemString(AxesForm.List8, j - 1))
		Next j
		WriteLine(1, m_armir.Text)
		'23.04.21> из-за новых параметров фермы
		For j = 1 To kk
			'расстояние  откидки
			WriteLine(1, f(j, 95))
		Next j
		
		'23.04.2021 s_zsvs
		WriteLine(1, s_zsvs)
		' sfm column 5 for each record.
		For j = 1 To kk
			For k = 5 To 5
				WriteLine(1, sfm(j, k))
			Next k
		Next j
		
		For j = 1 To kk
			'kpv
			WriteLine(1, f(j, 96))
		Next j
		For j = 1 To kk
			'm_k_nar
			WriteLine(1, f(j, 97))
			'm_l_nar
			WriteLine(1, f(j, 98))
		Next j
		'11.05.21>
		For j = 1 To kk
			'd_a
			WriteLine(1, f(j, 99))
			'pditomf
			WriteLine(1, f(j, 100))
		Next j
		
		' The five d3 values, one per line.
		WriteLine(1, d3_1)
		WriteLine(1, d3_2)
		WriteLine(1, d3_3)
		WriteLine(1, d3_4)
		WriteLine(1, d3_5)
		
		' Columns 8–9 of each object row, after columns 0–7 above.
		For j = 1 To sh_obj.ObjectsGrid.Rows - 1
			sh_obj.ObjectsGrid.Row = j
			For k = 8 To 9
				sh_obj.ObjectsGrid.Col = k
				WriteLine(1, sh_obj.ObjectsGrid.Text)
			Next k
		Next j
		'</11.05.21>
		WriteLine(1, PlanForm.TextBox1.Text)
		
		WriteLine(1, PlanForm.TextBox2.Text)
		
		WriteLine(1, PlanForm.CheckBox5.Checked)
		WriteLine(1, PlanForm.CheckBox6.Checked)
		WriteLine(1, PlanForm.CheckBox7.Checked)
		' sh_kot.dg1 writes RowCount, but its loop stops at RowCount − 2 and leaves out the last
		' row: RowCount 4 writes 4 and then rows 0–2, seven cells each. An empty cell writes an
		' empty string, so every row keeps seven slots.
		WriteLine(1, sh_kot.dg1.RowCount)
		For j = 0 To sh_kot.dg1.RowCount - 2
			For k = 0 To 6
				If sh_kot.dg1.Item(k, j).Value <> Nothing Then
					WriteLine(1, sh_kot.dg1.Item(k, j).Value)
				Else
					WriteLine(1, "")
				End If
			Next k
		Next j
		WriteLine(1, PlanForm.TextBox3.Text)
		WriteLine(1, b_ndm)
		
		WriteLine(1, b_arm)
		WriteLine(1, b_arm_plita)
		
		For j = 1 To kk
			WriteLine(1, f(j, 101))
			WriteLine(1, f(j, 102))
			WriteLine(1, f(j, 103))
		Next j
		
		WriteLine(1, PlanForm.TextBox4.Text)
		WriteLine(1, PlanForm.TextBox5.Text)
		'19.05.21>
		For j = 1 To kk
			WriteLine(1, f(j, 104))
			WriteLine(1, f(j, 105))
			WriteLine(1, f(j, 106))
			WriteLine(1, f(j, 107))
		Next j
		' sfm column 6 for each record.
		For j = 1 To kk
			For k = 6 To 6
				WriteLine(1, sfm(j, k))
			Next k
		Next j
		WriteLine(1, m_vestf.Text)
		' Seven f columns, 108–114, interleaved by record.
		For j = 1 To kk
			WriteLine(1, f(j, 108))
			WriteLine(1, f(j, 109))
			WriteLine(1, f(j, 110))
			WriteLine(1, f(j, 111))
			WriteLine(1, f(j, 112))
			WriteLine(1, f(j, 113))
			WriteLine(1, f(j, 114))
		Next j
		' DetailGrid1 columns 16, 17 and 18, each as its own pass over all data rows.
		skvaj.DetailGrid1.Col = 16
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			WriteLine(1, skvaj.DetailGrid1.Text)
		Next j
		skvaj.DetailGrid1.Col = 17
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			WriteLine(1, skvaj.DetailGrid1.Text)
		Next j
		
		skvaj.DetailGrid1.Col = 18
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			WriteLine(1, skvaj.DetailGrid1.Text)
		Next j
		For j = 1 To kk
			WriteLine(1, f(j, 115))
			WriteLine(1, f(j, 116))
		Next j
		WriteLine(1, sh_kot.TextBox2.Text)
		For j = 1 To kk
			WriteLine(1, f(j, 117))
			WriteLine(1, f(j, 118))
		Next j
		' Column 7 of the same dg1 rows, with the same bounds and the same empty-cell rule.
		For j = 0 To sh_kot.dg1.RowCount - 2
			For k = 7 To 7
				If sh_kot.dg1.Item(k, j).Value <> Nothing Then
					WriteLine(1, sh_kot.dg1.Item(k, j).Value)
				Else
					WriteLine(1, "")
				End If
			Next k
		Next j
		WriteLine(1, sh_kot.RadioButton1.Checked)
		WriteLine(1, sh_kot.RadioButton2.Checked)
		WriteLine(1, f_otmk_min)
		WriteLine(1, m_geot_kat_soor.Text)
		WriteLine(1, i_arm_chek2)
		'</19.05.21>
		word_form.TextBox1.Text = Replace(word_form.TextBox1.Text, Chr(34), "%%%")
		word_form.TextBox2.Text = Replace(word_form.TextBox2.Text, Chr(34), "%%%")
		word_form.TextBox3.Text = Replace(word_form.TextBox3.Text, Chr(34), "%%%")
		word_form.TextBox4.Text = Replace(word_form.TextBox4.Text, Chr(34), "%%%")
		word_form.TextBox5.Text = Replace(word_form.TextBox5.Text, Chr(34), "%%%")
		word_form.TextBox7.Text = Replace(word_form.TextBox7.Text, Chr(34), "%%%")
		word_form.TextBox11.Text = Replace(word_form.TextBox11.Text, Chr(34), "%%%")
		
		WriteLine(1, word_form.TextBox1.Text)
		WriteLine(1, word_form.TextBox2.Text)
		WriteLine(1, word_form.TextBox3.Text)
		WriteLine(1, word_form.TextBox4.Text)
		WriteLine(1, word_form.TextBox5.Text)
		WriteLine(1, word_form.TextBox6.Text)
		WriteLine(1, word_form.TextBox7.Text)
		WriteLine(1, word_form.TextBox8.Text)
		WriteLine(1, word_form.TextBox9.Text)
		WriteLine(1, word_form.TextBox10.Text)
		WriteLine(1, word_form.TextBox11.Text)
		WriteLine(1, word_form.TextBox12.Text)
		WriteLine(1, word_form.TextBox13.Text)
		WriteLine(1, word_form.TextBox14.Text)
		WriteLine(1, word_form.TextBox15.Text)
		WriteLine(1, word_form.TextBox16.Text)
		
		' Puts the quotes back in the on-screen text; the file keeps %%% in their place.
		word_form.TextBox1.Text = Replace(word_form.TextBox1.Text, "%%%", Chr(34))
		word_form.TextBox2.Text = Replace(word_form.TextBox2.Text, "%%%", Chr(34))
		word_form.TextBox3.Text = Replace(word_form.TextBox3.Text, "%%%", Chr(34))
		word_form.TextBox4.Text = Replace(word_form.TextBox4.Text, "%%%", Chr(34))
		word_form.TextBox5.Text = Replace(word_form.TextBox5.Text, "%%%", Chr(34))
		word_form.TextBox7.Text = Replace(word_form.TextBox7.Text, "%%%", Chr(34))
		word_form.TextBox11.Text = Replace(word_form.TextBox11.Text, "%%%", Chr(34))
		
		WriteLine(1, word_form.Label8.Text)
		WriteLine(1, word_form.Label9.Text)
		WriteLine(1, os.TextBox9.Text)
		For j = 1 To kk
			WriteLine(1, f(j, 119))
		Next j
		WriteLine(1, os.CheckBox10.Checked)
		WriteLine(1, m_opti.Checked)
		WriteLine(1, aut.HomeMenuItem.Text)
		WriteLine(1, acad.Text4.Text)
		For j = 1 To kk
			WriteLine(1, f(j, 122))
			WriteLine(1, f(j, 123))
			WriteLine(1, f(j, 124))
			WriteLine(1, f(j, 125))
			WriteLine(1, f(j, 126))
		Next j
		
		' Seven sgem_z values per record, laid out like sgem.
		For j = 1 To kk
			For k = 1 To 7
				WriteLine(1, sgem_z(j, k))
			Next k
		Next j
		For j = 1 To kk
			For k = 127 To 128
				WriteLine(1, f(j, k))
			Next k
		Next j
		WriteLine(1, m_seism_fkor.Checked)
		WriteLine(1, promerz.Combo1.SelectedIndex)
		WriteLine(1, promerz.Text44.Text)
		WriteLine(1, promerz.TextBox6.Text)
		WriteLine(1, promerz.RadioButton1.Checked)
		WriteLine(1, promerz.RadioButton2.Checked)
		WriteLine(1, promerz.TextBox1.Text)
		WriteLine(1, promerz.RadioButton3.Checked)
		WriteLine(1, promerz.RadioButton4.Checked)
		WriteLine(1, promerz.ComboBox1.SelectedIndex)
		WriteLine(1, promerz.CheckBox1.Checked)
		WriteLine(1, promerz.ComboBox2.SelectedIndex)
		WriteLine(1, promerz.RadioButton5.Checked)
		WriteLine(1, promerz.RadioButton6.Checked)
		WriteLine(1, promerz.ComboBox3.SelectedIndex)
		WriteLine(1, promerz.TextBox4.Text)
		WriteLine(1, promerz.TextBox7.Text)
		
		WriteLine(1, promerz.TextBox2.Text)
		WriteLine(1, promerz.TextBox3.Text)
		' Column 19 of DetailGrid1, the last single-column pass over its data rows.
		skvaj.DetailGrid1.Col = 19
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			WriteLine(1, skvaj.DetailGrid1.Text)
		Next j
		
		WriteLine(1, s_public_plan_skv_tb1)
		
		WriteLine(1, b_arm_sp63)
		' i_kol_import bounds the import loops below, so its value is written before them.
		WriteLine(1, i_kol_import)
		' dgv1 writes RowCount and then every row 0 to RowCount − 1, unlike dg1 with no row left
		' out, six cells each; an empty cell becomes "".
		WriteLine(1, PlanForm.dgv1.RowCount)
		For j = 0 To PlanForm.dgv1.RowCount - 1
			For k = 0 To 5
				If PlanForm.dgv1.Item(k, j).Value = Nothing Then
					txt = ""
				Else
					txt = PlanForm.dgv1.Item(k, j).Value.ToString
				End If
				WriteLine(1, txt)
			Next k
		Next j
		'<09.09.2022 импорт из ИГЕМПЛАН sros>
		For l = 1 To i_kol_import
			' For each imported entry l from 1 to i_kol_import: 128 sros values. The blocks after
			' it hold 16 igemp1, 302 srosk, 3 sfm1 and 41 nkif values per entry, each block
			' covering all entries before the next begins.
			For k = 1 To 128
				WriteLine(1, sros(l, k))
			Next k
		Next l
		'</09.09.2022 импорт из ИГЕМПЛАН sros>
		'<24.04.2023 ввод первой отметки на новую площадку ish_f1>
		For l = 0 To PlanForm.dgv1.RowCount
			' The loop runs from 0 to RowCount inclusive, one value more than dgv1 has rows:
			' RowCount 4 writes ish_f1(0) to ish_f1(4), five values.
			WriteLine(1, ish_f1(l))
		Next l
		'</24.04.2023 ввод первой отметки на новую площадку ish_f1>
		'<22.05.2023 сохранение igemp1>
		For l = 1 To i_kol_import
			For k = 0 To 15
				WriteLine(1, igemp1(l, k))
			Next k
		Next l
		'</22.05.2023 сохранение igemp1>
		
		'<04.06.2023 сохранение srosk>
		For l = 1 To i_kol_import
			For k = 0 To 301
				WriteLine(1, srosk(l, k))
			Next k
		Next l
		'</04.06.2023 сохранение srosk>
		'<18.06.2023 сохранение sfm1>
		For l = 1 To i_kol_import
			For k = 0 To 2
				WriteLine(1, sfm1(l, k))
			Next k
		Next l
		'</18.06.2023 сохранение sfm1>
		'<25.09.2023 ishf_zabivnoy>
		WriteLine(1, sh_f.TextBox1.Text)
		WriteLine(1, ColorTranslator.ToOle(sh_f.Button2.BackColor))
		
		'</25.09.2023 ishf_zabivnoy>
		'<06.03.2024 NKIF>
		For l = 1 To i_kol_import
			For k = 0 To 40
				WriteLine(1, nkif(l, k))
			Next k
		Next l
		'</06.03.2024 NKIF>
		
		'<13.03.2024 irezerv>
		For j = 1 To kk
			' f columns 129–134 for each record, then irezerv, the slot counter that the backup
			' code at the top advances.
			For k = 129 To 134
				WriteLine(1, f(j, k))
			Next k
		Next j
		WriteLine(1, irezerv)
		'</13.03.2024 irezerv>
		
		'<09.04.2024 zatochka>
		For j = 1 To kk
			' f columns 135–140, then 141–160 (20 values) and 161–165 (5 values), each in its own
			' pass over the records.
			For k = 135 To 140
				WriteLine(1, f(j, k))
			Next k
		Next j
		'</09.04.2024 zatochka>
		'<18.04.2024>
		For j = 1 To kk
			For k = 141 To 160
				'svaiy
				WriteLine(1, f(j, k))
			Next k
		Next j
		'</18.04.2024>
		
		'<07.06.2024>
		For j = 1 To kk
			For k = 161 To 165
				'zax_pije
				WriteLine(1, f(j, k))
			Next k
		Next j
		'</07.06.2024>
		
		WriteLine(1, aut.m_podg_tol.Text)
		
		WriteLine(1, fact_m.m_podg.Text)
		WriteLine(1, fact_m.m_podl.Text)
		WriteLine(1, m_nesush.Checked)
		WriteLine(1, QSp63Item.Checked)
		WriteLine(1, b_fom_plus)
		WriteLine(1, stoyka.SecondaryComboBox.SelectedIndex)
		WriteLine(1, stoyka.TextBoxSix.Text)
		WriteLine(1, stoyka.TextBoxFive.Text)
		WriteLine(1, stoyka.TextBoxFour.Text)
		WriteLine(1, stoyka.RadioButtonSix.Checked)
		WriteLine(1, stoyka.RadioButtonFive.Checked)
		WriteLine(1, stoyka.TextBox3.Text)
		WriteLine(1, stoyka.TextBoxNine.Text)
		WriteLine(1, stoyka.TextBoxTen.Text)
		WriteLine(1, stoyka.TextBoxEleven.Text)
		WriteLine(1, stoyka.ParameterTextBox24.Text)
		WriteLine(1, stoyka.TextBoxTwelve.Text)
		WriteLine(1, stoyka.TextBoxThirteen.Text)
		WriteLine(1, stoyka.TextBoxFourteen.Text)
		WriteLine(1, stoyka.ParameterTextBox26.Text)
		WriteLine(1, stoyka.ParameterTextBox15.Text)
		WriteLine(1, stoyka.TextBoxSixteen.Text)
		WriteLine(1, stoyka.ParameterTextBox17.Text)
		WriteLine(1, stoyka.ParameterTextBox25.Text)
		WriteLine(1, stoyka.TextBoxEighteen.Text)
		WriteLine(1, stoyka.TextBoxNineteen.Text)
		WriteLine(1, stoyka.TextBoxTwenty.Text)
		WriteLine(1, stoyka.ParameterTextBox27.Text)
		WriteLine(1, stoyka.ParameterTextBox21.Text)
		WriteLine(1, stoyka.ParameterTextBox22.Text)
		WriteLine(1, stoyka.ParameterTextBox23.Text)
		WriteLine(1, stoyka.OptionCheckBox2.Checked)
		WriteLine(1, stoyka.ParameterComboBox3.SelectedIndex)
		WriteLine(1, stoyka.Button7.Text)
		WriteLine(1, b_mno)
		WriteLine(1, stoyka.PrimaryComboBox.SelectedIndex)
		WriteLine(1, stoyka.RadioButtonOne.Checked)
		WriteLine(1, stoyka.RadioButtonTwo.Checked)
		WriteLine(1, stoyka.TextBoxOne.Text)
		WriteLine(1, stoyka.TextBoxSeven.Text)
		WriteLine(1, stoyka.TextBoxTwo.Text)
		WriteLine(1, stoyka.TextBoxEight.Text)
		WriteLine(1, stoyka.TextBoxThree.Text)
		WriteLine(1, stoyka.ParameterTextBox28.Text)
		WriteLine(1, stoyka.TextBox32.Text)
		
		WriteLine(1, stoyka.RadioButtonSeven.Checked)
		WriteLine(1, stoyka.RadioButtonEight.Checked)
		WriteLine(1, stoyka.RadioButtonThree.Checked)
		WriteLine(1, stoyka.RadioButtonFour.Checked)
		
		WriteLine(1, stoyka.ParameterComboBox4.SelectedIndex)
		'<29.08.2024>
		WriteLine(1, stoyka.ItemsGrid.RowCount)
		' Same rule as dg1: RowCount is written, rows 0 to RowCount − 2 follow, five cells here
		' and eleven in LoadDataGrid2, with empty cells as "".
		For j = 0 To stoyka.ItemsGrid.RowCount - 2
			For k = 0 To 4
				If stoyka.ItemsGrid.Item(k, j).Value <> Nothing Then
					WriteLine(1, stoyka.ItemsGrid.Item(k, j).Value)
				Else
					WriteLine(1, "")
				End If
			Next k
		Next j
		WriteLine(1, stoyka.LoadDataGrid2.RowCount)
		For j = 0 To stoyka.LoadDataGrid2.RowCount - 2
			For k = 0 To 10
				If stoyka.LoadDataGrid2.Item(k, j).Value <> Nothing Then
					WriteLine(1, stoyka.LoadDataGrid2.Item(k, j).Value)
				Else
					WriteLine(1, "")
				End If
			Next k
		Next j
		'</29.08.2024>
		
		WriteLine(1, aut.m_kategor.Text)
		' Another range of the aut arrays: fl 25–48 with cbv as a fifth value, then vbm1 for 1–37,
		' all bounded by the aut.Combo1 count.
		For d = 1 To aut.Combo1.Items.Count
			For g = 1 To 6
				For fl = 25 To 48
					WriteLine(1, hb(d, g, fl))
					WriteLine(1, bx(d, g, fl))
					WriteLine(1, by(d, g, fl))
					WriteLine(1, vb_(d, g, fl))
					WriteLine(1, cbv(d, g, fl))
				Next fl
			Next g
		Next d
		'23 08 2020
		For d = 1 To aut.Combo1.Items.Count
			For g = 1 To 6
				For fl = 1 To 37
					WriteLine(1, vbm1(d, g, fl))
				Next fl
			Next g
		Next d
		'23 08 2020
		
		'<30.09.2024>
		WriteLine(1, m_sloi.Checked)
		' 21 pairs, indexes 0–20.
		For j = 0 To 20
			WriteLine(1, i_ms1_mark(j))
			WriteLine(1, i_ms1_mater(j))
		Next j
		
		
		'</30.09.2024>
		
		'<09.10.2024>
		For l = 3001 To 6000
			' The last ish_f chunk, 3001–6000.
			WriteLine(1, ish_f(l))
		Next l
		
		' f columns 79–80 and 81 for records above 3000; with kk of 3000 or less both loops write
		' nothing.
		For j = 3001 To kk
			WriteLine(1, f(j, 79), f(j, 80))
		Next j
		
		For j = 3001 To kk
			WriteLine(1, f(j, 81))
		Next j
		'</09.10.2024>
		
		WriteLine(1, aut.m_podl_30.Checked)
		WriteLine(1, aut.m_podl_35.Checked)
		WriteLine(1, aut.m_podl_40.Checked)
		
		' The order in the file does not follow the f column numbers: 120–121 come here, near the
		' end.
		For j = 1 To kk
			WriteLine(1, f(j, 120))
			WriteLine(1, f(j, 121))
		Next j
		
		'<06.11.2024>
		For j = 1 To kk
			WriteLine(1, f(j, 168))
		Next j
		'</06.11.2024>
		
		On Error GoTo 0
L3: 
		' Reached after the last write and, through Resume L3, after a write error, so in both
		' cases the file is closed and FlexGrid shown again.
		FileClose(1)
		FlexGrid.Visible = True
		
L4: 
98: 
		
		' Normal exit, and the target of L6 when the save dialog fails.
		Exit Sub
		
L5: 
		' Any error from FileOpen onward lands here; Resume L3 clears the error and goes on to
		' close the file.
		MsgBox("Ошибка записи файла", MsgBoxStyle.Critical, "Сохранение данных")
		Resume L3
L6: 
988: 
		Resume L4
L7: 
678: 
		' Passes over a failed working-file copy and goes on with the next statement.
		Resume Next
L8: 
88: 
		' A failure while reading file times goes on to the numbered backups at L1.
		Resume L1
L9: 
100: 
		' Passes over a failed backup Kill or FileCopy.
		Resume Next
	End Sub
	
End Class
