Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form

	' "Открыть файл": чтение проекта .fun в точности в порядке записи _nfi1_3_Click
	' (Input на каждое поле WriteLine). _selectedBackupFile - резервная копия .fu0-.fu9.
	Private Sub _nfi1_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nfi1Item2.Click
		Dim k As Short
		Dim j As Short
		Dim l, g, d, fl As Short
		Dim txt As String
		' i_rd takes each row or item count that the file gives before its block. i_rd1 only
		' counts the empty placeholder items added to lists and combo boxes before they are filled
		' by index.
		Dim i_rd, i_rd1 As Integer
		Dim s_rd As String
		' o_rd is the one holder shared by all control values. Input fills it from the next field,
		' and because Option Strict is Off, the assignment that follows converts it to the
		' property's type: text, Boolean, CheckState, index or colour integer.
		Dim o_rd As Object
		' Loading is refused while Text1(1) is visible, which is the inline correction box.
		' Nothing has been opened or replaced yet at this point, so the open project stays as it
		' is.
		If Text1(1).Visible Then MsgBox("Закончите корректировку данных !", MsgBoxStyle.Information, "Сообщение") : Exit Sub
		' The current path, sf2 and window title are kept before anything is replaced, because the
		' L5 handler puts back exactly these three when a read fails.
		Dim s_path As String = SaveFilePath, s_sf2 As String = sf2, s_title As String = Me.Text
		' A non-empty _selectedBackupFile is loaded directly and no dialog is shown. Dir returns
		' only the file-name part of an existing file, so sf2 gets the bare name, and an empty
		' string if the file is missing.
		If _selectedBackupFile <> "" Then
			SaveFilePath = _selectedBackupFile
			sf2 = Dir(_selectedBackupFile)
		Else
			getfileOpen.Title = "Открытие файла"
			getfileOpen.Filter = "Фаилы (*.fun)|*.fun|Все файлы (*.*)|*.*"
			getfileOpen.FileName = ""
			' Cancelling the dialog leaves before SaveFilePath, sf2 or the title change, so the
			' open project is untouched.
			If getfileOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
			SaveFilePath = getfileOpen.FileName
			sf2 = getfileOpen.SafeFileName
			If SaveFilePath = "" Then Exit Sub
		End If
		' This copy happens before the file is opened, so it takes effect whether or not the read
		' later succeeds.
		sys9 = sys8
		' The title shows the new path before any field is read. If the file is rejected, L5
		' restores the saved title.
		Me.Text = "ZENMETRO - фундамент ( " & SaveFilePath & " )"
		' The main grid stays hidden for the whole read. It is shown again at L3, on both the
		' success and the failure path.
		FlexGrid.Visible = False
		' Channel 1 stays open across the method and is closed only at L3. Each Input below takes
		' the next comma- or line-separated field from it, strictly in sequence.
		FileOpen(1, SaveFilePath, OpenMode.Input)
		' From here on, certain failures jump to L5: a field that will not convert to its target,
		' an index outside an array or grid, or a read past the end of the file.
		On Error GoTo L5
		' kk, the foundation count, comes first because every per-foundation block runs 1 To kk.
		' The fixed text "$v$_4" follows it. Outside the "###>>>" sections no value carries a
		' name, so its meaning rests on position alone: adding, dropping or reordering one write
		' shifts every later value.
		Input(1, kk) 
		' The marker is read into s_rd and never compared with anything. It only consumes its slot
		' so that the per-foundation data lines up.
		Input(1, s_rd) 
		' Per foundation, in this order: the name, f(j,1..20), then _loadTable(j,1..7).
		For j = 1 To kk
			Input(1, sname(j)) 
			For k = 1 To 20
				Input(1, f(j, k)) 
			Next k
			
			'добавляется 15.04.20
			For k = 1 To 7
				Input(1, _loadTable(j, k)) 
			Next k
		Next j
		
		Dim fkt0, xt0 As Single
		
		' fkt0 and xt0 come from the foundation with the smallest f(j,130); on a tie the first one
		' wins. Example: values 5, 3, 3 pick foundation 2 and its f(2,131). With kk = 0,
		' foundation 1's values are written anyway.
		fkt0 = f(1, 130)
		xt0 = f(1, 131)
		For j = 2 To kk
			If f(j, 130) < fkt0 Then
				fkt0 = f(j, 130)
				xt0 = f(j, 131)
			End If
		Next j
		
		' Several values on one WriteLine share a single comma-separated line. Strings are quoted,
		' and Booleans appear as #TRUE# or #FALSE#.
		Input(1, _checkIndex) : Input(1, kmnu) : Input(1, _scrollIndex) : Input(1, _selectedIndex) : Input(1, _maxSideSize) : Input(1, fkt0) : Input(1, xt0) 
		' Each pair on the line reads one field and hands it to one control property. The
		' left-to-right order of the pairs is the order of the fields in the file.
		Input(1, o_rd) : InputTextBox3(1).Visible = o_rd : Input(1, o_rd) : ActionMenuItem.Checked = o_rd : Input(1, o_rd) : DfgdgMenuItem.Checked = o_rd : Input(1, o_rd) : AdvancedViewMenuItem.Checked = o_rd 
		Input(1, o_rd) : Image1.Visible = o_rd : Input(1, o_rd) : PanelButton6.Visible = o_rd : Input(1, o_rd) : PanelButton7.Visible = o_rd : Input(1, o_rd) : PanelButton8.Visible = o_rd : Input(1, o_rd) : PanelButton9.Visible = o_rd 
		Input(1, o_rd) : Label3(18).Visible = o_rd : Input(1, o_rd) : Label3(19).Visible = o_rd : Input(1, o_rd) : Label3(20).Visible = o_rd : Input(1, o_rd) : Label3(21).Visible = o_rd 
		
		' The sixteen GradeMenuItems check states are read in index order, 1 to 16.
		For l = 1 To 16
			Input(1, o_rd) : GradeMenuItems(l).Checked = o_rd 
		Next l
		
		' Only columns 1-9 of rows 1-11 go here. Columns 10-12 follow much later, so the grid is
		' split across two places.
		For l = 1 To 11
			' LoadGrid is written through its current cell. Col and Row are set first, then Text
			' fills that cell, so both must be set before every Input.
			For k = 1 To 9
				LoadGrid.Col = k
				LoadGrid.Row = l
				Input(1, o_rd) : LoadGrid.Text = o_rd 
			Next k
		Next l
		
		' One ltip value per foundation, taken in foundation order.
		For j = 1 To kk
			Input(1, ltip(j)) 
		Next j
		
		' Row counts follow different rules. Here Rows is written, header included, but Rows-1
		' data rows follow. WellListGrid, LayerTypeGrid, SubsidenceGrid and polez.MS2 write Rows-1
		' instead. Each count must be read by its own rule.
		Input(1, i_rd) : BoreholeGrid.Rows = i_rd 
		' Rows has just been set from the file, so every addressed row exists. Row 0, the header,
		' is not read. Example: a stored 4 gives rows 1 to 3 with four cells each, 12 fields.
		For l = 1 To BoreholeGrid.Rows - 1
			BoreholeGrid.Row = l
			BoreholeGrid.Col = 0
			Input(1, o_rd) : BoreholeGrid.Text = o_rd 
			BoreholeGrid.Col = 1
			Input(1, o_rd) : BoreholeGrid.Text = o_rd 
			BoreholeGrid.Col = 2
			Input(1, o_rd) : BoreholeGrid.Text = o_rd 
			BoreholeGrid.Col = 3
			Input(1, o_rd) : BoreholeGrid.Text = o_rd 
		Next l
		
		Input(1, lraz) : Input(1, lrazk) 
		
		Input(1, o_rd) : Command10.Text = o_rd 
		
		Input(1, lxmin) : Input(1, lxmax) : Input(1, lymin) : Input(1, lymax) 
		
		' Columns 21-22 of f come per foundation as a pair, j outer: f(1,21), f(1,22), f(2,21) and
		' so on.
		For j = 1 To kk
			For k = 21 To 22
				Input(1, f(j, k)) 
			Next k
		Next j
		
		Input(1, o_rd) : KprMenuItem.Text = o_rd 
		
		' KprMenuItem.Text fills two consecutive slots; dropping either one shifts all later
		' values.
		Input(1, o_rd) : KprMenuItem.Text = o_rd 
		Input(1, o_rd) : MvvsMenuItem.Text = o_rd 
		Input(1, o_rd) : MvssMenuItem.Text = o_rd 
		Input(1, o_rd) : LabelMenu.Text = o_rd 
		Input(1, o_rd) : MvvsMenuItem.Enabled = o_rd 
		Input(1, o_rd) : MvssMenuItem.Enabled = o_rd 
		Input(1, o_rd) : shivs.Text = o_rd 
		
		' This is the second half of LoadGrid's eleven rows, columns 10 to 12, filled with the
		' same current-cell pattern as columns 1 to 9.
		For l = 1 To 11
			For k = 10 To 12
				LoadGrid.Col = k
				LoadGrid.Row = l
				Input(1, o_rd) : LoadGrid.Text = o_rd 
			Next k
		Next l
		
		Input(1, o_rd) : RbLabelItem.Text = o_rd 
		Input(1, o_rd) : RbtLabelItem.Text = o_rd 
		Input(1, o_rd) : DepthMenuItem.Text = o_rd 
		Input(1, o_rd) : ZsavoMenuItem.Text = o_rd 
		Input(1, o_rd) : MenuItem07.Checked = o_rd 
		Input(1, o_rd) : FlagOptionOne.Checked = o_rd 
		Input(1, o_rd) : MenuItem05.Text = o_rd 
		Input(1, o_rd) : ColumnStepMenuItem.Text = o_rd 
		Input(1, o_rd) : AutoMomentMenuItem.Checked = o_rd 
		' A CheckState takes the stored number directly: 0 is unchecked, 1 checked, 2
		' indeterminate.
		Input(1, o_rd) : Check1(0).CheckState = o_rd 
		Input(1, o_rd) : Check1(1).CheckState = o_rd 
		Input(1, o_rd) : MenuItem06.Text = o_rd 
		Input(1, o_rd) : Check1(2).CheckState = o_rd 
		' GridFive uses only column 1. Col is set once, and Row then steps from 1 to 7 with one
		' field per row.
		GridFive.Col = 1
		GridFive.Row = 1
		Input(1, o_rd) : GridFive.Text = o_rd 
		GridFive.Row = 2
		Input(1, o_rd) : GridFive.Text = o_rd 
		GridFive.Row = 3
		Input(1, o_rd) : GridFive.Text = o_rd 
		GridFive.Row = 4
		Input(1, o_rd) : GridFive.Text = o_rd 
		GridFive.Row = 5
		Input(1, o_rd) : GridFive.Text = o_rd 
		GridFive.Row = 6
		Input(1, o_rd) : GridFive.Text = o_rd 
		GridFive.Row = 7
		Input(1, o_rd) : GridFive.Text = o_rd 
		Input(1, o_rd) : LoadMenuItem.Text = o_rd 
		Input(1, o_rd) : MenuItem14.Checked = o_rd 
		Input(1, o_rd) : Text5(0).Text = o_rd 
		Input(1, o_rd) : Text5(1).Text = o_rd 
		Input(1, o_rd) : Text5(2).Text = o_rd 
		
		Input(1, o_rd) : Command11.Text = o_rd 
		
		' Six values per foundation, f columns 23 to 28.
		For j = 1 To kk
			For k = 23 To 28
				Input(1, f(j, k)) 
			Next k
		Next j
		
		Input(1, o_rd) : DcsdMenuItem.Text = o_rd 
		
		Input(1, o_rd) : DcreMenuItem.Text = o_rd 
		
		Input(1, o_rd) : ModulusMenuItems(1).Text = o_rd 
		
		' Text17(0) to Text17(3), four fields in index order.
		For k = 0 To 3
			Input(1, o_rd) : Text17(k).Text = o_rd 
		Next k
		
		' Only ModeMenuItems 0, 1, 3 and 5 are read at this point. Index 7 comes later, and no
		' other index is read.
		Input(1, o_rd) : ModeMenuItems(0).Text = o_rd 
		Input(1, o_rd) : ModeMenuItems(1).Text = o_rd 
		Input(1, o_rd) : ModeMenuItems(3).Text = o_rd 
		Input(1, o_rd) : ModeMenuItems(5).Checked = o_rd 
		
		Input(1, o_rd) : EwddMenuItem.Text = o_rd 
		' A single f(j,29) per foundation, read between two control values.
		For j = 1 To kk
			Input(1, f(j, 29)) 
		Next j
		Input(1, o_rd) : ManualRMenuItem.Checked = o_rd 
		Input(1, o_rd) : rfrefe.Checked = o_rd 
		Input(1, o_rd) : MenuItem17.Checked = o_rd 
		Input(1, o_rd) : Frame6.Visible = o_rd 
		Input(1, o_rd) : Frame12.Visible = o_rd 
		Input(1, o_rd) : Frame2.Visible = o_rd 
		
		Input(1, o_rd) : Check2.CheckState = o_rd 
		Input(1, o_rd) : Text6(2).Text = o_rd 
		Input(1, o_rd) : Option2.Checked = o_rd 
		Input(1, o_rd) : Option3.Checked = o_rd 
		Input(1, o_rd) : Label14(0).Enabled = o_rd 
		Input(1, o_rd) : Label15.Enabled = o_rd 
		Input(1, o_rd) : Text6(0).ReadOnly = o_rd 
		Input(1, o_rd) : Text6(1).ReadOnly = o_rd 
		Input(1, o_rd) : Text6(0).Text = o_rd 
		Input(1, o_rd) : Text6(1).Text = o_rd 
		
		Input(1, o_rd) : Frame11.Enabled = o_rd 
		Input(1, o_rd) : Text6(3).Text = o_rd 
		Input(1, o_rd) : Text6(4).Text = o_rd 
		Input(1, o_rd) : Text6(5).Text = o_rd 
		Input(1, o_rd) : Text6(6).Text = o_rd 
		
		' GridPictureB's count is taken as written, header included. A stored n therefore yields
		' n-1 data rows of six cells each.
		Input(1, i_rd) : GridPictureB.Rows = i_rd 
		For j = 1 To GridPictureB.Rows - 1
			For k = 0 To 5
				GridPictureB.Col = k
				GridPictureB.Row = j
				Input(1, o_rd) : GridPictureB.Text = o_rd 
			Next k
		Next j
		
		Input(1, o_rd) : Check3.CheckState = o_rd 
		' Fields for controls on other forms are mixed into the same stream. Their position is
		' just as fixed as this form's.
		Input(1, o_rd) : skvaj.Text7.Text = o_rd 
		Input(1, o_rd) : skvaj.Text8.Text = o_rd 
		Input(1, o_rd) : vfgrer.Checked = o_rd 
		Input(1, o_rd) : Label23(0).Visible = o_rd 
		Input(1, o_rd) : sseemm.Enabled = o_rd 
		' seys6 items 6 to 9 come first, then the six single seys check items.
		Input(1, o_rd) : seys6(6).Checked = o_rd 
		Input(1, o_rd) : seys6(7).Checked = o_rd 
		Input(1, o_rd) : seys6(8).Checked = o_rd 
		Input(1, o_rd) : seys6(9).Checked = o_rd 
		Input(1, o_rd) : seys1.Checked = o_rd 
		Input(1, o_rd) : seys2.Checked = o_rd 
		Input(1, o_rd) : seys3.Checked = o_rd 
		Input(1, o_rd) : seys11.Checked = o_rd 
		Input(1, o_rd) : seys22.Checked = o_rd 
		Input(1, o_rd) : seys33.Checked = o_rd 
		
		' Columns 6-8 have no count of their own. They reuse the row count written before columns
		' 0-5, so the rows must not change between the two blocks.
		For j = 1 To GridPictureB.Rows - 1
			For k = 6 To 8
				GridPictureB.Col = k
				GridPictureB.Row = j
				Input(1, o_rd) : GridPictureB.Text = o_rd 
			Next k
		Next j
		
		Input(1, o_rd) : skvaj.Text9.Text = o_rd 
		Input(1, o_rd) : Check4.CheckState = o_rd 
		Input(1, o_rd) : AltSystemModeMenuItem.Checked = o_rd 
		Input(1, o_rd) : SecondMenuItem.Text = o_rd 
		Input(1, o_rd) : Label28.Enabled = o_rd 
		' Label28.Enabled is written twice as well, keeping two slots.
		Input(1, o_rd) : Label28.Enabled = o_rd 
		Input(1, o_rd) : Text6(2).Enabled = o_rd 
		Input(1, o_rd) : SettingsToggleItem.Checked = o_rd 
		' LayerGrid1 and LayerGrid2 each carry their own count and follow the header-included
		' rule: n means n-1 rows of six cells.
		Input(1, i_rd) : vzv.LayerGrid1.Rows = i_rd 
		For j = 1 To vzv.LayerGrid1.Rows - 1
			For k = 0 To 5
				vzv.LayerGrid1.Col = k
				vzv.LayerGrid1.Row = j
				Input(1, o_rd) : vzv.LayerGrid1.Text = o_rd 
			Next k
		Next j
		Input(1, i_rd) : vzv.LayerGrid2.Rows = i_rd 
		For j = 1 To vzv.LayerGrid2.Rows - 1
			For k = 0 To 5
				vzv.LayerGrid2.Col = k
				vzv.LayerGrid2.Row = j
				Input(1, o_rd) : vzv.LayerGrid2.Text = o_rd 
			Next k
		Next j
		
		' One f(j,30) per foundation.
		For j = 1 To kk
			Input(1, f(j, 30)) 
		Next j
		
		' sgem holds seven values per foundation, with j outer and k inner.
		For j = 1 To kk
			For k = 1 To 7
				Input(1, sgem(j, k)) 
			Next k
		Next j
		
		Input(1, o_rd) : deded.Checked = o_rd 
		Input(1, o_rd) : erfeh.Enabled = o_rd 
		
		' For os, the Enabled states come first, then texts, option buttons and check states.
		' Text1, Check3, Check4 and Check6 each appear in both groups.
		Input(1, o_rd) : os.Frame2.Enabled = o_rd 
		Input(1, o_rd) : os.Frame3.Enabled = o_rd 
		Input(1, o_rd) : os.Frame5.Enabled = o_rd 
		Input(1, o_rd) : os.Label1.Enabled = o_rd 
		Input(1, o_rd) : os.Label2.Enabled = o_rd 
		Input(1, o_rd) : os.Label4.Enabled = o_rd 
		Input(1, o_rd) : os.Label3.Enabled = o_rd 
		Input(1, o_rd) : os.Text1.Enabled = o_rd 
		Input(1, o_rd) : os.Text3.Enabled = o_rd 
		Input(1, o_rd) : os.Text4.Enabled = o_rd 
		Input(1, o_rd) : os.Command10.Enabled = o_rd 
		Input(1, o_rd) : os.Option1.Enabled = o_rd 
		Input(1, o_rd) : os.Option2.Enabled = o_rd 
		Input(1, o_rd) : os.Check3.Enabled = o_rd 
		Input(1, o_rd) : os.Check4.Enabled = o_rd 
		Input(1, o_rd) : os.Check6.Enabled = o_rd 
		Input(1, o_rd) : os.Text1.Text = o_rd 
		Input(1, o_rd) : os.Text3.Text = o_rd 
		Input(1, o_rd) : os.Text4.Text = o_rd 
		Input(1, o_rd) : os.Text5.Text = o_rd 
		Input(1, o_rd) : os.Option1.Checked = o_rd 
		Input(1, o_rd) : os.Option2.Checked = o_rd 
		Input(1, o_rd) : os.Option3.Checked = o_rd 
		Input(1, o_rd) : os.Option4.Checked = o_rd 
		Input(1, o_rd) : os.Option6.Checked = o_rd 
		Input(1, o_rd) : os.Check1.CheckState = o_rd 
		Input(1, o_rd) : os.Check2.CheckState = o_rd 
		Input(1, o_rd) : os.Check3.CheckState = o_rd 
		Input(1, o_rd) : os.Check4.CheckState = o_rd 
		Input(1, o_rd) : os.Check5.CheckState = o_rd 
		Input(1, o_rd) : os.Check6.CheckState = o_rd 
		' os.ms1 takes its count as written and has eight columns, 0 to 7. os.MS2 below follows
		' the same rule with six columns.
		Input(1, i_rd) : os.ms1.Rows = i_rd 
		
		For j = 1 To os.ms1.Rows - 1
			For k = 0 To 7
				os.ms1.Col = k
				os.ms1.Row = j
				Input(1, o_rd) : os.ms1.Text = o_rd 
			Next k
		Next j
		
		Input(1, i_rd) : os.MS2.Rows = i_rd 
		For j = 1 To os.MS2.Rows - 1
			For k = 0 To 5
				os.MS2.Col = k
				os.MS2.Row = j
				Input(1, o_rd) : os.MS2.Text = o_rd 
			Next k
		Next j
		
		' Three values per foundation, f 31 to 33, grouped by foundation.
		For j = 1 To kk
			Input(1, f(j, 31)) 
			Input(1, f(j, 32)) 
			Input(1, f(j, 33)) 
		Next j
		
		Input(1, o_rd) : os.Text5.Enabled = o_rd 
		Input(1, o_rd) : os.Text2.Text = o_rd 
		
		' Each foundation gives f(j,34) to f(j,37) and then skv(j), so the skv values fall on
		' every fifth field of this block.
		For j = 1 To kk
			Input(1, f(j, 34)) 
			Input(1, f(j, 35)) 
			Input(1, f(j, 36)) 
			Input(1, f(j, 37)) 
			Input(1, skv(j)) 
		Next j
		
		' One f(j,38) per foundation.
		For j = 1 To kk
			Input(1, f(j, 38)) 
		Next j
		
		Input(1, o_rd) : skvaj.Text1.Text = o_rd 
		Input(1, o_rd) : skvaj.Check4.CheckState = o_rd 
		' Rows-1 here, unlike BoreholeGrid. Each well writes three cells, then exactly 61 lskv and
		' 151 nskv values.
		Input(1, i_rd) : skvaj.BoreholeGrid.Rows = i_rd + 1 
		For j = 1 To skvaj.BoreholeGrid.Rows - 1
			skvaj.BoreholeGrid.Row = j
			skvaj.BoreholeGrid.Col = 0
			Input(1, o_rd) : skvaj.BoreholeGrid.Text = o_rd 
			skvaj.BoreholeGrid.Col = 1
			Input(1, o_rd) : skvaj.BoreholeGrid.Text = o_rd 
			skvaj.BoreholeGrid.Col = 2
			Input(1, o_rd) : skvaj.BoreholeGrid.Text = o_rd 
			' Each well takes 3 + 61 + 151 = 215 fields, so two wells take 430.
			For k = 1 To 61
				Input(1, lskv(j, k)) 
			Next k
			For k = 1 To 151
				Input(1, nskv(j, k)) 
			Next k
		Next j
		
		' Columns 0-12 only. Columns 13-19 come later, each as its own block that reuses this
		' count.
		Input(1, i_rd) : skvaj.DetailGrid1.Rows = i_rd + 1 
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			For k = 0 To 12
				skvaj.DetailGrid1.Col = k
				Input(1, o_rd) : skvaj.DetailGrid1.Text = o_rd 
			Next k
		Next j
		
		' BoreholeSummaryGrid uses the same add-one rule, with six cells per row, columns 0 to 5.
		Input(1, i_rd) : skvaj.BoreholeSummaryGrid.Rows = i_rd + 1 
		For j = 1 To skvaj.BoreholeSummaryGrid.Rows - 1
			skvaj.BoreholeSummaryGrid.Row = j
			For k = 0 To 5
				skvaj.BoreholeSummaryGrid.Col = k
				Input(1, o_rd) : skvaj.BoreholeSummaryGrid.Text = o_rd 
			Next k
		Next j
		
		Input(1, o_rd) : skvaj.Text2.Text = o_rd 
		Input(1, o_rd) : skvaj.Text4.Text = o_rd 
		
		Input(1, o_rd) : nevpro.Checked = o_rd 
		Input(1, o_rd) : MenuItem21.Text = o_rd 
		' A heading line is read into s_rd and dropped before the base-point count.
		Input(1, s_rd) 
		' Str puts a space before a non-negative number, so 4 rows give " 4 - количество базовых
		' точек (строк)". The number must be parsed from the front of the text.
		Input(1, s_rd) : sh_bt.MS1.Rows = Val(s_rd) + 1 
		For j = 1 To sh_bt.MS1.Rows - 1
			sh_bt.MS1.Row = j
			For k = 0 To 3
				sh_bt.MS1.Col = k
				'изменено 12.09.19
				If (k = 0) Then txt = " >>> номер точки"
				If (k = 1) Then txt = " >>> координата Х точки"
				If (k = 2) Then txt = " >>> координата Y точки"
				If (k = 3) Then txt = " >>> прорисовка точки"
				' The label is appended inside the same quoted string as the cell text. Every k
				' from 0 to 3 sets txt, so no label carries over between columns.
				Input(1, s_rd) : sh_bt.MS1.Text = VB.Left(s_rd, Len(s_rd) - Len(txt)) 
			Next k
		Next j
		' The section's closing line is read and dropped. Each of the four labelled sections has a
		' heading, a count line, its rows and this closing line.
		Input(1, s_rd) 
		
		Input(1, s_rd) 
		' The axes count uses the same Val-and-add-one rule as the base points. Only the labels
		' differ.
		Input(1, s_rd) : AxesForm.MS1.Rows = Val(s_rd) + 1 
		For j = 1 To AxesForm.MS1.Rows - 1
			AxesForm.MS1.Row = j
			For k = 0 To 3
				AxesForm.MS1.Col = k
				'изменено 12.09.19
				If (k = 0) Then txt = " >>> имя"
				If (k = 1) Then txt = " >>> базовая точка"
				If (k = 2) Then txt = " >>> привязка"
				If (k = 3) Then txt = " >>> расположение"
				' Only the length of txt is used; the end of the field is never compared with the
				' label. For "A >>> имя" (9 characters, label 8) Left keeps "A". A field shorter
				' than its label gives a negative length, which Left rejects, and the read goes to
				' L5.
				Input(1, s_rd) : AxesForm.MS1.Text = VB.Left(s_rd, Len(s_rd) - Len(txt)) 
			Next k
		Next j
		Input(1, s_rd) 
		
		Input(1, s_rd) 
		' Unlike the two sections above, this count and the foundation count use Str(Rows), header
		' included, yet Rows-1 data rows follow.
		Input(1, s_rd) : WellsForm.WellGrid.Rows = Val(s_rd) 
		For j = 1 To WellsForm.WellGrid.Rows - 1
			WellsForm.WellGrid.Row = j
			For k = 0 To 3
				WellsForm.WellGrid.Col = k
				If (k = 0) Then txt = " >>> номер скважины"
				If (k = 1) Then txt = " >>> базовая точка"
				If (k = 2) Then txt = " >>> привязка Х"
				If (k = 3) Then txt = " >>> привязка Y"
				Input(1, s_rd) : WellsForm.WellGrid.Text = VB.Left(s_rd, Len(s_rd) - Len(txt)) 
			Next k
		Next j
		Input(1, s_rd) 
		
		Input(1, s_rd) 
		' The foundation count is used as read, without adding one, just like the wells above.
		Input(1, s_rd) : sh_f.FoundationGrid.Rows = Val(s_rd) 
		For j = 1 To sh_f.FoundationGrid.Rows - 1
			sh_f.FoundationGrid.Row = j
			For k = 0 To 3
				sh_f.FoundationGrid.Col = k
				If (k = 0) Then txt = " >>> марка фундамента"
				If (k = 1) Then txt = " >>> базовая точка"
				If (k = 2) Then txt = " >>> привязка Х"
				If (k = 3) Then txt = " >>> привязка Y"
				Input(1, s_rd) : sh_f.FoundationGrid.Text = VB.Left(s_rd, Len(s_rd) - Len(txt)) 
			Next k
		Next j
		Input(1, s_rd) 
		
		
		' igemp slots 1 to 6 per foundation. Slots 7-9 and 10-15 follow in two later blocks, each
		' preceded by a PlanForm check state.
		For j = 1 To kk
			Input(1, igemp(j, 1)) : Input(1, igemp(j, 2)) : Input(1, igemp(j, 3)) 
			Input(1, igemp(j, 4)) : Input(1, igemp(j, 5)) : Input(1, igemp(j, 6)) 
		Next j
		
		' Two likisp values per foundation.
		For j = 1 To kk
			Input(1, likisp(j, 1)) : Input(1, likisp(j, 2)) 
		Next j
		
		' A separator line, read and dropped.
		Input(1, s_rd) 
		Input(1, o_rd) : EdwfrwMenuItem.Text = o_rd 
		Input(1, o_rd) : mpro1.Text = o_rd 
		skvaj.DetailGrid1.Col = 13
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			' Column 13 holds a colour, not text; its cell background is written as an OLE colour
			' integer. Col is set once before the loop and stays 13 while Row changes.
			Input(1, o_rd) : skvaj.DetailGrid1.CellBackColor = ColorTranslator.FromOle(o_rd) 
		Next j
		' PlanForm.Ch1's check state sits between DetailGrid1's colour column and igemp slots 7 to
		' 9.
		Input(1, o_rd) : PlanForm.Ch1.CheckState = o_rd 
		For j = 1 To kk
			Input(1, igemp(j, 7)) : Input(1, igemp(j, 8)) : Input(1, igemp(j, 9)) 
		Next j
		Input(1, o_rd) : PlanForm.ch2.CheckState = o_rd 
		For j = 1 To kk
			Input(1, igemp(j, 10)) : Input(1, igemp(j, 11)) : Input(1, igemp(j, 12)) 
			Input(1, igemp(j, 13)) : Input(1, igemp(j, 14)) : Input(1, igemp(j, 15)) 
		Next j
		Input(1, o_rd) : KstMenuItem.Text = o_rd 
		Input(1, o_rd) : ererw.Checked = o_rd 
		
		Input(1, o_rd) : os.Check7.CheckState = o_rd 
		Input(1, o_rd) : ModeMenuItems(7).Checked = o_rd 
		Input(1, o_rd) : os.Check8.CheckState = o_rd 
		Input(1, o_rd) : FlagOptionTwo.Checked = o_rd 
		' Column 14 is plain text. It is read with Col fixed and Row stepping, reusing
		' DetailGrid1's row count.
		skvaj.DetailGrid1.Col = 14
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			Input(1, o_rd) : skvaj.DetailGrid1.Text = o_rd 
		Next j
		Input(1, o_rd) : IeuMenuItem.Text = o_rd 
		Input(1, o_rd) : IeuMenuItemOne.Text = o_rd 
		
		Input(1, o_rd) : Text5(3).Text = o_rd 
		Input(1, o_rd) : LicenseMenuItems(1).Text = o_rd 
		
		Input(1, _minSideSize) 
		' polez.MS2 uses the add-one rule with 28 columns, 0 to 27. A stored 2 gives Rows 3 and 56
		' fields.
		Input(1, i_rd) : polez.MS2.Rows = i_rd + 1 
		For j = 1 To polez.MS2.Rows - 1
			polez.MS2.Row = j
			For k = 0 To 27
				polez.MS2.Col = k
				Input(1, o_rd) : polez.MS2.Text = o_rd 
			Next k
		Next j
		' Eleven values per foundation, f 39 to 49.
		For j = 1 To kk
			For k = 39 To 49
				Input(1, f(j, k)) 
			Next k
		Next j
		
		' This is a separate block, so the file holds columns 39-49 for every foundation before
		' any of columns 50-54.
		For j = 1 To kk
			For k = 50 To 54
				Input(1, f(j, k)) 
			Next k
		Next j
		' Column 15 of DetailGrid1, one text field per data row.
		skvaj.DetailGrid1.Col = 15
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			Input(1, o_rd) : skvaj.DetailGrid1.Text = o_rd 
		Next j
		Input(1, o_rd) : MenuItem03.Checked = o_rd 
		Input(1, o_rd) : polez.Command2.Text = o_rd 
		' Ten values per foundation, f 55 to 64.
		For j = 1 To kk
			For k = 55 To 64
				Input(1, f(j, k)) 
			Next k
		Next j
		Input(1, o_rd) : MproMenuItem.Text = o_rd 
		For j = 1 To kk
			For k = 65 To 68
				Input(1, f(j, k)) 
			Next k
		Next j
		' A one-column loop, one f(j,69) per foundation.
		For j = 1 To kk
			For k = 69 To 69
				Input(1, f(j, k)) 
			Next k
		Next j
		Input(1, o_rd) : os.Check9.CheckState = o_rd 
		Input(1, o_rd) : os.Check10.CheckState = o_rd 
		' No count here; this reuses the Rows-1 written earlier for WellListGrid.
		For j = 1 To skvaj.BoreholeGrid.Rows - 1
			skvaj.BoreholeGrid.Row = j
			' Column 3 of skvaj.BoreholeGrid. Columns 0 to 2 were filled in the well block.
			skvaj.BoreholeGrid.Col = 3
			Input(1, o_rd) : skvaj.BoreholeGrid.Text = o_rd 
		Next j
		
		Input(1, o_rd) : skvaj.Text6.Text = o_rd 
		Input(1, o_rd) : CheckedMenuItem.Checked = o_rd 
		' A heading line, dropped.
		Input(1, s_rd) 
		' Two fields per line: the value, then its label. "0.0##" keeps one to three decimals, so
		' 3 gives "3.0" and 1.23456 gives "1.235". "0" rounds the subcolumn sizes to whole
		' numbers.
		For j = 1 To kk
			' sname(j) is read again here and replaces the name taken at the start. The other 51
			' fields of each foundation go into s_rd and are dropped, so each foundation takes 52
			' fields; with kk = 3 that is 156.
			Input(1, sname(j)) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
			Input(1, s_rd) : Input(1, s_rd) 
		Next j
		' The closing line of the per-foundation report, dropped.
		Input(1, s_rd) 
		
		Input(1, o_rd) : os.Check11.CheckState = o_rd 
		Input(1, o_rd) : os.Text6(0).Text = o_rd 
		Input(1, o_rd) : os.Text6(1).Text = o_rd 
		Input(1, o_rd) : os.Text6(2).Text = o_rd 
		Input(1, o_rd) : os.Option5(0).Checked = o_rd 
		Input(1, o_rd) : os.Option5(1).Checked = o_rd 
		Input(1, o_rd) : os.Option5(2).Checked = o_rd 
		
		Dim k00, w As Short
		
		' Walking the rows moves sh_f.MS1's current row. It is saved here and put back only when
		' data rows exist.
		k00 = sh_f.FoundationGrid.Row
		' Columns 4 to 6 of FoundationGrid, row by row. They reuse the count from the labelled
		' foundation section.
		For l = 1 To sh_f.FoundationGrid.Rows - 1
			For k = 4 To 6
				sh_f.FoundationGrid.Row = l
				sh_f.FoundationGrid.Col = k
				Input(1, o_rd) : sh_f.FoundationGrid.Text = o_rd 
			Next k
		Next l
		If sh_f.FoundationGrid.Rows > 1 Then sh_f.FoundationGrid.Row = k00
		
		' ish_f goes out in fixed slices, whatever kk is: 1-1000 here, then 1001-3000 and
		' 3001-6000 further down.
		For l = 1 To 1000
			Input(1, ish_f(l)) 
		Next l
		
		' Three values per foundation, f 70 to 72.
		For j = 1 To kk
			For k = 70 To 72
				Input(1, f(j, k)) 
			Next k
		Next j
		' kontr_vli comes alone, followed by the four scalars fkp, fkm, fkt and fkq.
		Input(1, kontr_vli) 
		Input(1, fkp) : Input(1, fkm) : Input(1, fkt) : Input(1, fkq) 
		' One f(j,73) per foundation.
		For j = 1 To kk
			Input(1, f(j, 73)) 
		Next j
		
		Input(1, lrabzonex1) : Input(1, lrabzonex2) : Input(1, lrabzoney1) : Input(1, lrabzoney2) : Input(1, w) 
		' The objects count is used as read, without adding one, so it includes the header.
		Input(1, s_rd) : sh_obj.ObjectsGrid.Rows = Val(s_rd) 
		' Columns 0-6 are written as text and column 7 as an OLE colour. Columns 8-9 come later
		' and reuse this count.
		For j = 1 To sh_obj.ObjectsGrid.Rows - 1
			sh_obj.ObjectsGrid.Row = j
			For k = 0 To 7
				sh_obj.ObjectsGrid.Col = k
				If k < 7 Then
					Input(1, o_rd) : sh_obj.ObjectsGrid.Text = o_rd 
				Else
					' Column 7 is turned into a colour with ColorTranslator.FromOle and set as the
					' cell background. The cell's text is left as it was.
					Input(1, o_rd) : sh_obj.ObjectsGrid.CellBackColor = ColorTranslator.FromOle(o_rd) 
				End If
			Next k
		Next j
		
		For l = 1001 To 3000
			Input(1, ish_f(l)) 
		Next l
		' Column 4 reuses the axes count written in section 2.
		For j = 1 To AxesForm.MS1.Rows - 1
			AxesForm.MS1.Row = j
			For k = 4 To 4
				AxesForm.MS1.Col = k
				Input(1, o_rd) : AxesForm.MS1.Text = o_rd 
			Next k
		Next j
		For j = 1 To kk
			'высото рам
			Input(1, f(j, 74)) 
		Next j
		' Column 7 of FoundationGrid is read with the same save and restore of the current row as
		' columns 4 to 6.
		k00 = sh_f.FoundationGrid.Row
		For l = 1 To sh_f.FoundationGrid.Rows - 1
			For k = 7 To 7
				sh_f.FoundationGrid.Row = l
				sh_f.FoundationGrid.Col = k
				Input(1, o_rd) : sh_f.FoundationGrid.Text = o_rd 
			Next k
		Next l
		If sh_f.FoundationGrid.Rows > 1 Then sh_f.FoundationGrid.Row = k00
		
		Input(1, o_rd) : osad_vyravn.Text6.Text = o_rd 
		' Four values per foundation, f 75 to 78.
		For j = 1 To kk
			For k = 75 To 78
				Input(1, f(j, k)) 
			Next k
		Next j
		
		' The count is read first. The list is cleared and filled with that many empty items, then
		' each item is replaced by index, because assigning Items(k) needs that index to exist. A
		' count of 0 leaves the list empty, and the next loop does not run.
		Input(1, i_rd) : kolpod.List1.Items.Clear() : For i_rd1 = 1 To i_rd : kolpod.List1.Items.Add("") : Next i_rd1 
		' This loop is zero-based. The AxesForm lists below run from 1 to Count and use j-1, which
		' reaches the same items.
		For k = 0 To kolpod.List1.Items.Count - 1
			Input(1, s_rd) : kolpod.List1.Items(k) = s_rd 
		Next k
		
		' Always writes 3000 rows, whatever kk is, so f needs at least 3000 rows or the write
		' fails into L5. Foundations above 3000 go out separately near the end.
		For j = 1 To 3000
			Input(1, f(j, 79)) : Input(1, f(j, 80)) 
		Next j
		
		Input(1, o_rd) : os.Check12.CheckState = o_rd 
		' AxesForm.List1 to List4 each follow the same pattern: count, clear, placeholders, then
		' the items.
		Input(1, i_rd) : AxesForm.List1.Items.Clear() : For i_rd1 = 1 To i_rd : AxesForm.List1.Items.Add("") : Next i_rd1 
		For j = 1 To AxesForm.List1.Items.Count
			Input(1, s_rd) : AxesForm.List1.Items(j - 1) = s_rd 
		Next j
		Input(1, i_rd) : AxesForm.List2.Items.Clear() : For i_rd1 = 1 To i_rd : AxesForm.List2.Items.Add("") : Next i_rd1 
		For j = 1 To AxesForm.List2.Items.Count
			Input(1, s_rd) : AxesForm.List2.Items(j - 1) = s_rd 
		Next j
		Input(1, i_rd) : AxesForm.List3.Items.Clear() : For i_rd1 = 1 To i_rd : AxesForm.List3.Items.Add("") : Next i_rd1 
		For j = 1 To AxesForm.List3.Items.Count
			Input(1, s_rd) : AxesForm.List3.Items(j - 1) = s_rd 
		Next j
		Input(1, i_rd) : AxesForm.List4.Items.Clear() : For i_rd1 = 1 To i_rd : AxesForm.List4.Items.Add("") : Next i_rd1 
		For j = 1 To AxesForm.List4.Items.Count
			Input(1, s_rd) : AxesForm.List4.Items(j - 1) = s_rd 
		Next j
		
		' Colours are stored as OLE colour integers, and ColorTranslator.FromOle turns each one
		' into a Color before it is set.
		Input(1, o_rd) : acad.Label1(0).BackColor = ColorTranslator.FromOle(o_rd) 
		Input(1, o_rd) : acad.Label1(1).BackColor = ColorTranslator.FromOle(o_rd) 
		Input(1, o_rd) : acad.Combo1(0).BackColor = ColorTranslator.FromOle(o_rd) 
		Input(1, o_rd) : acad.Combo1(1).BackColor = ColorTranslator.FromOle(o_rd) 
		Input(1, o_rd) : acad.Check1.CheckState = o_rd 
		Input(1, o_rd) : acad.Check2.CheckState = o_rd 
		' A SelectedIndex outside the combo's items raises an error and sends the read to L5. A
		' stored -1 clears the selection.
		Input(1, o_rd) : acad.Combo1(0).SelectedIndex = o_rd 
		Input(1, o_rd) : acad.Combo1(1).SelectedIndex = o_rd 
		
		Input(1, o_rd) : acad.Combo3.SelectedIndex = o_rd 
		Input(1, o_rd) : acad.Check3.CheckState = o_rd 
		
		Input(1, o_rd) : acad.Label1(2).BackColor = ColorTranslator.FromOle(o_rd) 
		Input(1, o_rd) : acad.Combo1(2).BackColor = ColorTranslator.FromOle(o_rd) 
		Input(1, o_rd) : acad.Combo1(2).SelectedIndex = o_rd 
		' f(j,81) is read for rows 1 to 3000 whatever kk is. Rows above 3000 come near the end of
		' the file.
		For j = 1 To 3000
			Input(1, f(j, 81)) 
		Next j
		
		' This form's Combo3 uses the same count-then-items pattern as the lists.
		Input(1, i_rd) : Combo3.Items.Clear() : For i_rd1 = 1 To i_rd : Combo3.Items.Add("") : Next i_rd1 
		For l = 0 To Combo3.Items.Count - 1
			Input(1, s_rd) : Combo3.Items(l) = s_rd 
		Next l
		
		' fact_m.Check1 0 to 5 come here. Items 6 and 7 follow after acad's block.
		For l = 0 To 5
			Input(1, o_rd) : fact_m.Check1(l).CheckState = o_rd 
		Next l
		
		Input(1, o_rd) : fact_m.Text1.Text = o_rd 
		Input(1, o_rd) : fact_m.Text2.Text = o_rd 
		Input(1, o_rd) : fact_m.Text3.Text = o_rd 
		Input(1, o_rd) : fact_m.Check2.CheckState = o_rd 
		' sfm slots 1 to 4 per foundation. Slots 5 and 6 come much later, each in its own block.
		For j = 1 To kk
			For k = 1 To 4
				Input(1, sfm(j, k)) 
			Next k
		Next j
		Input(1, o_rd) : acad.Check4.CheckState = o_rd 
		Input(1, o_rd) : acad.Check5.CheckState = o_rd 
		
		Input(1, o_rd) : acad.Label1(3).BackColor = ColorTranslator.FromOle(o_rd) 
		Input(1, o_rd) : acad.Combo1(3).BackColor = ColorTranslator.FromOle(o_rd) 
		Input(1, o_rd) : acad.Combo1(3).SelectedIndex = o_rd 
		Input(1, o_rd) : acad.Text1.Text = o_rd 
		Input(1, o_rd) : acad.Check6.CheckState = o_rd 
		' acad.Text2 0 to 9 come here. Index 10, and then 11 to 14, are read in later blocks.
		For k = 0 To 9
			Input(1, o_rd) : acad.Text2(k).Text = o_rd 
		Next k
		
		For l = 6 To 7
			Input(1, o_rd) : fact_m.Check1(l).CheckState = o_rd 
		Next l
		
		' One f(j,82) per foundation, followed by a separate block of f 83-84.
		For j = 1 To kk
			Input(1, f(j, 82)) 
		Next j
		For j = 1 To kk
			For k = 83 To 84
				Input(1, f(j, k)) 
			Next k
		Next j
		
		' Combo1's item count starts this line. It bounds every later per-item block: uos, vraz,
		' k5..., hb/bx/by/vb_, vbm, oy... and vbm1.
		Input(1, i_rd) : aut.Combo1.Items.Clear() : For i_rd1 = 1 To i_rd : aut.Combo1.Items.Add("") : Next i_rd1 : Input(1, cf) : Input(1, ckp) : Input(1, cp) : Input(1, ckpl) : Input(1, cpl) : Input(1, ckb) : Input(1, cksh) : Input(1, cb) 
		' aut.Text1 0 to 21, 22 fields. Index 15 is read again later, and that later value is the
		' one kept.
		For l = 0 To 21
			Input(1, o_rd) : aut.Text1(l).Text = o_rd 
		Next l
		' Each item takes 293 fields. Its own six are uos, vraz, vyn and the item text. Each of
		' six g steps adds 42: fifteen singles, four arrays times six, and three vbm. The five d
		' steps add seven each.
		For j = 1 To aut.Combo1.Items.Count
			Input(1, uos(1, j)) : Input(1, uos(2, j)) 
			Input(1, vraz(j, 1)) : Input(1, vraz(j, 2)) 
			Input(1, vyn(j)) 
			' The item text goes to index j-1, because list indexes start at 0 while j starts at
			' 1.
			Input(1, s_rd) : aut.Combo1.Items(j - 1) = s_rd 
			For g = 1 To 6
				Input(1, k5(j, g)) 
				Input(1, k6(j, g)) 
				Input(1, k7(j, g)) 
				Input(1, k8(j, g)) 
				Input(1, pa(j, g)) 
				Input(1, h(j, g)) 
				Input(1, px(j, g)) 
				Input(1, py(j, g)) 
				Input(1, dx(j, g)) 
				Input(1, dy(j, g)) 
				Input(1, oy(j, g, 1)) 
				Input(1, ox(j, g, 1)) 
				Input(1, oh(j, g, 1)) 
				Input(1, oo(j, g, 1)) 
				Input(1, os_(j, g, 1)) 
				' Slots 1-6 of hb, bx, by and vb_ are written here, and slots 7-24 and 25-48 come
				' in later blocks. vbm has only slots 1-3 here, with 4-10 and 11-37 later.
				For fl = 1 To 6
					Input(1, hb(j, g, fl)) 
					Input(1, bx(j, g, fl)) 
					Input(1, by(j, g, fl)) 
					Input(1, vb_(j, g, fl)) 
					If fl < 4 Then Input(1, vbm(j, g, fl)) 
				Next fl
			Next g
			For d = 1 To 5
				Input(1, sx_(j, d)) 
				Input(1, sy_(j, d)) 
				Input(1, hc(j, d)) 
				Input(1, k_1(j, d)) 
				Input(1, k_2(j, d)) 
				Input(1, k_3(j, d)) 
				Input(1, k_4(j, d)) 
			Next d
		Next j
		Input(1, cet) : Input(1, cfil) : Input(1, o_rd) : aut.Option1.Checked = o_rd : Input(1, o_rd) : aut.Option2.Checked = o_rd : Input(1, o_rd) : aut.Option3.Checked = o_rd : Input(1, o_rd) : aut.Option4.Checked = o_rd : Input(1, o_rd) : aut.Check1.CheckState = o_rd : Input(1, o_rd) : Check2.CheckState = o_rd 
		' aut.Combo1.Text is set only after its items were filled above, then cr and cr2 follow.
		Input(1, o_rd) : aut.Combo1.Text = o_rd : Input(1, o_rd) : aut.Combo2.Text = o_rd : Input(1, cr) : Input(1, cr2) 
		' aut.Combo3 uses the same count, placeholder and fill pattern.
		Input(1, i_rd) : aut.Combo3.Items.Clear() : For i_rd1 = 1 To i_rd : aut.Combo3.Items.Add("") : Next i_rd1 
		For d = 1 To aut.Combo3.Items.Count
			Input(1, s_rd) : aut.Combo3.Items(d - 1) = s_rd 
		Next d
		' Four values per foundation, f 85 to 88.
		For j = 1 To kk
			For k = 85 To 88
				Input(1, f(j, k)) 
			Next k
		Next j
		
		Input(1, i_rd) : aut.Combo4.Items.Clear() : For i_rd1 = 1 To i_rd : aut.Combo4.Items.Add("") : Next i_rd1 
		For d = 1 To aut.Combo4.Items.Count
			Input(1, s_rd) : aut.Combo4.Items(d - 1) = s_rd 
		Next d
		
		' ElevationGrid's count is used as read, header included, with five cells per data row.
		Input(1, i_rd) : WellsForm.ElevationGrid.Rows = i_rd 
		For j = 1 To WellsForm.ElevationGrid.Rows - 1
			WellsForm.ElevationGrid.Row = j
			For k = 0 To 4
				WellsForm.ElevationGrid.Col = k
				Input(1, o_rd) : WellsForm.ElevationGrid.Text = o_rd 
			Next k
		Next j
		
		Input(1, o_rd) : WellsForm.Check1.CheckState = o_rd 
		Input(1, o_rd) : WellsForm.Check2.CheckState = o_rd 
		
		' vbm slots 4 to 10: 7 × 6 = 42 values per item, with g inner to j.
		For j = 1 To aut.Combo1.Items.Count
			For g = 1 To 6
				For fl = 4 To 10
					Input(1, vbm(j, g, fl)) 
				Next fl
			Next g
		Next j
		
		' aut.Text1(15) is read a second time. This value overrides the one from the 22-field loop
		' earlier.
		Input(1, o_rd) : aut.Text1(15).Text = o_rd 
		For l = 1 To 3
			Input(1, o_rd) : aut.MenuItemsExtra(l).Checked = o_rd 
		Next l
		
		Input(1, o_rd) : aut.Check2.CheckState = o_rd 
		Input(1, o_rd) : aut.Check1.CheckState = o_rd 
		
		' Label1(4) is paired here with Combo1(6). Its colour, the combo's colour and its
		' selection come in that order.
		Input(1, o_rd) : acad.Label1(4).BackColor = ColorTranslator.FromOle(o_rd) 
		Input(1, o_rd) : acad.Combo1(6).BackColor = ColorTranslator.FromOle(o_rd) 
		Input(1, o_rd) : acad.Combo1(6).SelectedIndex = o_rd 
		Input(1, o_rd) : acad.Text2(10).Text = o_rd 
		Input(1, o_rd) : aut.Check3.CheckState = o_rd 
		
		Input(1, o_rd) : acad.Label1(5).BackColor = ColorTranslator.FromOle(o_rd) 
		
		' vbm slots 11 to 37: 27 per g step, so 162 values per item.
		For j = 1 To aut.Combo1.Items.Count
			For g = 1 To 6
				For fl = 11 To 37
					Input(1, vbm(j, g, fl)) 
				Next fl
			Next g
		Next j
		' Slots 7 to 24 of hb, bx, by and vb_: 18 × 4 = 72 values per g step, so 432 per item.
		For j = 1 To aut.Combo1.Items.Count
			For g = 1 To 6
				For fl = 7 To 24
					Input(1, hb(j, g, fl)) 
					Input(1, bx(j, g, fl)) 
					Input(1, by(j, g, fl)) 
					Input(1, vb_(j, g, fl)) 
				Next fl
			Next g
		Next j
		' Index 2 of oy...os_. Index 1 went out inside the first per-item block.
		For j = 1 To aut.Combo1.Items.Count
			For g = 1 To 6
				Input(1, oy(j, g, 2)) 
				Input(1, ox(j, g, 2)) 
				Input(1, oh(j, g, 2)) 
				Input(1, oo(j, g, 2)) 
				Input(1, os_(j, g, 2)) 
			Next g
		Next j
		
		' aut.MenuArrayOne 1 to 5 check states. aut.MenuItemsExit 0 to 4 follow after three texts.
		For l = 1 To 5
			Input(1, o_rd) : aut.MenuArrayOne(l).Checked = o_rd 
		Next l
		
		Input(1, o_rd) : aut.ShowItem1.Text = o_rd 
		Input(1, o_rd) : aut.ShowItem2.Text = o_rd 
		Input(1, o_rd) : aut.ShowItem3.Text = o_rd 
		
		For l = 0 To 4
			Input(1, o_rd) : aut.MenuItemsExit(l).Checked = o_rd 
		Next l
		
		Input(1, o_rd) : aut.m_shhom.Text = o_rd 
		Input(1, o_rd) : aut.Option5.Checked = o_rd 
		Input(1, o_rd) : aut.Option6.Checked = o_rd 
		' aut.Text2 0 to 4. The visibility of Text2(4) is read right after.
		For l = 0 To 4
			Input(1, o_rd) : aut.Text2(l).Text = o_rd 
		Next l
		
		Input(1, o_rd) : aut.Text2(4).Visible = o_rd 
		Input(1, o_rd) : aut.Image2.Visible = o_rd 
		Input(1, o_rd) : aut.Image3.Visible = o_rd 
		
		Input(1, o_rd) : aut.RoundToStepMenuItem.Checked = o_rd 
		Input(1, o_rd) : aut.UtilMenuItem.Text = o_rd 
		
		' f(j,89) for every foundation comes before any f(j,90), because these are two separate
		' blocks.
		For j = 1 To kk
			Input(1, f(j, 89)) 
		Next j
		For j = 1 To kk
			Input(1, f(j, 90)) 
		Next j
		Input(1, o_rd) : skvaj.DetailGrid1.Visible = o_rd 
		Input(1, o_rd) : skvaj.BackupGrid.Visible = o_rd 
		Input(1, o_rd) : skvaj.BoreholeSummaryGrid.Visible = o_rd 
		Input(1, o_rd) : skvaj.BoreholeDetailGrid.Visible = o_rd 
		
		' Label34(1) stores its text first and then its background as an OLE colour.
		Input(1, o_rd) : Label34(1).Text = o_rd 
		Input(1, o_rd) : Label34(1).BackColor = ColorTranslator.FromOle(o_rd) 
		
		' ibaza1 comes as 16 rows of four values, row by row, 64 fields in all.
		For l = 1 To 16
			Input(1, ibaza1(l, 1)) : Input(1, ibaza1(l, 2)) : Input(1, ibaza1(l, 3)) : Input(1, ibaza1(l, 4)) 
		Next l
		
		' ibaza2 0 to 138, 139 fields. Indexes 163 to 165 come later.
		For l = 0 To 138
			Input(1, ibaza2(l)) 
		Next l
		
		Input(1, ms_vis) 
		
		' One f(j,91) per foundation.
		For j = 1 To kk
			Input(1, f(j, 91)) 
		Next j
		
		' acad.Text2 11 to 14 continue the text boxes read earlier.
		For k = 11 To 14
			Input(1, o_rd) : acad.Text2(k).Text = o_rd 
		Next k
		Input(1, o_rd) : aut.FilterItem.Text = o_rd 
		Input(1, o_rd) : aut.WindowItem.Text = o_rd 
		Input(1, o_rd) : aut.FileOpenMenuItem.Text = o_rd 
		Input(1, o_rd) : aut.WindowCascadeMenuItem.Text = o_rd 
		Input(1, o_rd) : aut.FileExitMenuItem.Text = o_rd 
		Input(1, o_rd) : aut.WindowTileMenuItem.Text = o_rd 
		' Written out of index order: 165, 163, 164.
		Input(1, ibaza2(165)) 
		Input(1, ibaza2(163)) 
		Input(1, ibaza2(164)) 
		Input(1, o_rd) : jest.Text1.Text = o_rd 
		Input(1, o_rd) : jest.Option1.Checked = o_rd 
		Input(1, o_rd) : jest.Option2.Checked = o_rd 
		Input(1, o_rd) : jest.Option3.Checked = o_rd 
		Input(1, o_rd) : jest.Option4.Checked = o_rd 
		Input(1, o_rd) : jest.Option5.Checked = o_rd 
		Input(1, o_rd) : jest.Option6.Checked = o_rd 
		Input(1, o_rd) : jest.Option7.Checked = o_rd 
		Input(1, o_rd) : jest.Option8.Checked = o_rd 
		Input(1, o_rd) : jest.Check1.CheckState = o_rd 
		Input(1, o_rd) : jest.Check2.CheckState = o_rd 
		Input(1, o_rd) : jest.Check3.CheckState = o_rd 
		Input(1, o_rd) : jest.Check4.CheckState = o_rd 
		Input(1, o_rd) : jest.Check5.CheckState = o_rd 
		' sortd 0 to 13, fourteen fields.
		For l = 0 To 13
			Input(1, sortd(l)) 
		Next l
		' Three values per foundation, f 92 to 94.
		For j = 1 To kk
			Input(1, f(j, 92)) 
			Input(1, f(j, 93)) 
			Input(1, f(j, 94)) 
		Next j
		
		'<30.09.2020> auto_tb1>
		Input(1, auto_tb1) 
		' Eight scalars follow one another: auto_tb1 to auto_tb4, auto_ch1, then auto_cb1 to
		' auto_cb3.
		Input(1, auto_tb2) 
		Input(1, auto_tb3) 
		Input(1, auto_tb4) 
		Input(1, auto_ch1) 
		Input(1, auto_cb1) 
		Input(1, auto_cb2) 
		Input(1, auto_cb3) 
		' Column 4 reuses the base-point count written in section 1.
		For j = 1 To sh_bt.MS1.Rows - 1
			sh_bt.MS1.Row = j
			For k = 4 To 4
				sh_bt.MS1.Col = k
				Input(1, o_rd) : sh_bt.MS1.Text = o_rd 
			Next k
		Next j
		'</30.09.2020> auto_tb1>
		
		Input(1, i_rd) : AxesForm.List5.Items.Clear() : For i_rd1 = 1 To i_rd : AxesForm.List5.Items.Add("") : Next i_rd1 
		' AxesForm.List5 to List8 use the same count-then-items pattern as List1 to List4.
		For j = 1 To AxesForm.List5.Items.Count
			Input(1, s_rd) : AxesForm.List5.Items(j - 1) = s_rd 
		Next j
		Input(1, i_rd) : AxesForm.List6.Items.Clear() : For i_rd1 = 1 To i_rd : AxesForm.List6.Items.Add("") : Next i_rd1 
		For j = 1 To AxesForm.List6.Items.Count
			Input(1, s_rd) : AxesForm.List6.Items(j - 1) = s_rd 
		Next j
		Input(1, i_rd) : AxesForm.List7.Items.Clear() : For i_rd1 = 1 To i_rd : AxesForm.List7.Items.Add("") : Next i_rd1 
		For j = 1 To AxesForm.List7.Items.Count
			Input(1, s_rd) : AxesForm.List7.Items(j - 1) = s_rd 
		Next j
		Input(1, i_rd) : AxesForm.List8.Items.Clear() : For i_rd1 = 1 To i_rd : AxesForm.List8.Items.Add("") : Next i_rd1 
		For j = 1 To AxesForm.List8.Items.Count
			Input(1, s_rd) : AxesForm.List8.Items(j - 1) = s_rd 
		Next j
		Input(1, o_rd) : m_armir.Text = o_rd 
		'23.04.21> из-за новых параметров фермы
		For j = 1 To kk
			'расстояние  откидки
			Input(1, f(j, 95)) 
		Next j
		
		'23.04.2021 s_zsvs
		Input(1, s_zsvs) 
		' sfm slot 5 alone, one per foundation.
		For j = 1 To kk
			For k = 5 To 5
				Input(1, sfm(j, k)) 
			Next k
		Next j
		
		' One f(j,96) per foundation.
		For j = 1 To kk
			'kpv
			Input(1, f(j, 96)) 
		Next j
		' f(j,97) and f(j,98) are interleaved per foundation.
		For j = 1 To kk
			'm_k_nar
			Input(1, f(j, 97)) 
			'm_l_nar
			Input(1, f(j, 98)) 
		Next j
		'11.05.21>
		For j = 1 To kk
			'd_a
			Input(1, f(j, 99)) 
			'pditomf
			Input(1, f(j, 100)) 
		Next j
		
		' Five scalars, d3_1 to d3_5, in order.
		Input(1, d3_1) 
		Input(1, d3_2) 
		Input(1, d3_3) 
		Input(1, d3_4) 
		Input(1, d3_5) 
		
		' Columns 8 and 9 of ObjectsGrid reuse the count from the objects section.
		For j = 1 To sh_obj.ObjectsGrid.Rows - 1
			sh_obj.ObjectsGrid.Row = j
			For k = 8 To 9
				sh_obj.ObjectsGrid.Col = k
				Input(1, o_rd) : sh_obj.ObjectsGrid.Text = o_rd 
			Next k
		Next j
		'</11.05.21>
		Input(1, o_rd) : PlanForm.TextBox1.Text = o_rd 
		
		Input(1, o_rd) : PlanForm.TextBox2.Text = o_rd 
		
		Input(1, o_rd) : PlanForm.CheckBox5.Checked = o_rd 
		Input(1, o_rd) : PlanForm.CheckBox6.Checked = o_rd 
		Input(1, o_rd) : PlanForm.CheckBox7.Checked = o_rd 
		' Example: a stored 5 makes RowCount 5, and rows 0 to 3 are filled with seven values each,
		' 28 fields. Row 4 is left as it is.
		Input(1, i_rd) : sh_kot.dg1.RowCount = i_rd 
		' RowCount was written, but only RowCount-1 rows follow. A cell with no value is written
		' as "" so each row keeps seven fields.
		For j = 0 To sh_kot.dg1.RowCount - 2
			For k = 0 To 6
				' Value receives the object exactly as read, with no conversion to a column type.
				Input(1, o_rd) : sh_kot.dg1.Item(k, j).Value = o_rd 
			Next k
		Next j
		Input(1, o_rd) : PlanForm.TextBox3.Text = o_rd 
		' b_ndm, b_arm and b_arm_plita are scalars read in this order.
		Input(1, b_ndm) 
		
		Input(1, b_arm) 
		Input(1, b_arm_plita) 
		
		' Three values per foundation, f 101 to 103.
		For j = 1 To kk
			Input(1, f(j, 101)) 
			Input(1, f(j, 102)) 
			Input(1, f(j, 103)) 
		Next j
		
		Input(1, o_rd) : PlanForm.TextBox4.Text = o_rd 
		Input(1, o_rd) : PlanForm.TextBox5.Text = o_rd 
		'19.05.21>
		For j = 1 To kk
			' Four values per foundation, f 104 to 107.
			Input(1, f(j, 104)) 
			Input(1, f(j, 105)) 
			Input(1, f(j, 106)) 
			Input(1, f(j, 107)) 
		Next j
		' sfm slot 6 alone, one per foundation.
		For j = 1 To kk
			For k = 6 To 6
				Input(1, sfm(j, k)) 
			Next k
		Next j
		Input(1, o_rd) : m_vestf.Text = o_rd 
		' Seven values per foundation, f 108 to 114.
		For j = 1 To kk
			Input(1, f(j, 108)) 
			Input(1, f(j, 109)) 
			Input(1, f(j, 110)) 
			Input(1, f(j, 111)) 
			Input(1, f(j, 112)) 
			Input(1, f(j, 113)) 
			Input(1, f(j, 114)) 
		Next j
		' Columns 16, 17 and 18 each come as a separate pass over DetailGrid1's rows, all reusing
		' its one count.
		skvaj.DetailGrid1.Col = 16
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			Input(1, o_rd) : skvaj.DetailGrid1.Text = o_rd 
		Next j
		skvaj.DetailGrid1.Col = 17
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			Input(1, o_rd) : skvaj.DetailGrid1.Text = o_rd 
		Next j
		
		skvaj.DetailGrid1.Col = 18
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			Input(1, o_rd) : skvaj.DetailGrid1.Text = o_rd 
		Next j
		' f(j,115) and f(j,116) per foundation. f 117-118 follow after one text field.
		For j = 1 To kk
			Input(1, f(j, 115)) 
			Input(1, f(j, 116)) 
		Next j
		Input(1, o_rd) : sh_kot.TextBox2.Text = o_rd 
		For j = 1 To kk
			Input(1, f(j, 117)) 
			Input(1, f(j, 118)) 
		Next j
		' Column 7 of the same rows, reusing the count written for sh_kot.dg1.
		For j = 0 To sh_kot.dg1.RowCount - 2
			For k = 7 To 7
				' Column 7 of dg1, one value per row over the same rows 0 to RowCount-2.
				Input(1, o_rd) : sh_kot.dg1.Item(k, j).Value = o_rd 
			Next k
		Next j
		Input(1, o_rd) : sh_kot.RadioButton1.Checked = o_rd 
		Input(1, o_rd) : sh_kot.RadioButton2.Checked = o_rd 
		' f_otmk_min and i_arm_chek2 are scalars, with a menu text read between them.
		Input(1, f_otmk_min) 
		Input(1, o_rd) : m_geot_kat_soor.Text = o_rd 
		Input(1, i_arm_chek2) 
		'</19.05.21>
		word_form.TextBox1.Text = Replace(word_form.TextBox1.Text, Chr(34), "%%%")
		word_form.TextBox2.Text = Replace(word_form.TextBox2.Text, Chr(34), "%%%")
		word_form.TextBox3.Text = Replace(word_form.TextBox3.Text, Chr(34), "%%%")
		word_form.TextBox4.Text = Replace(word_form.TextBox4.Text, Chr(34), "%%%")
		word_form.TextBox5.Text = Replace(word_form.TextBox5.Text, Chr(34), "%%%")
		word_form.TextBox7.Text = Replace(word_form.TextBox7.Text, Chr(34), "%%%")
		word_form.TextBox11.Text = Replace(word_form.TextBox11.Text, Chr(34), "%%%")
		
		' Sixteen text boxes are read in order 1 to 16. Only boxes 1-5, 7 and 11 go through the
		' %%%-to-quote replacement below; the others keep their text exactly as read.
		Input(1, o_rd) : word_form.TextBox1.Text = o_rd 
		Input(1, o_rd) : word_form.TextBox2.Text = o_rd 
		Input(1, o_rd) : word_form.TextBox3.Text = o_rd 
		Input(1, o_rd) : word_form.TextBox4.Text = o_rd 
		Input(1, o_rd) : word_form.TextBox5.Text = o_rd 
		Input(1, o_rd) : word_form.TextBox6.Text = o_rd 
		Input(1, o_rd) : word_form.TextBox7.Text = o_rd 
		Input(1, o_rd) : word_form.TextBox8.Text = o_rd 
		Input(1, o_rd) : word_form.TextBox9.Text = o_rd 
		Input(1, o_rd) : word_form.TextBox10.Text = o_rd 
		Input(1, o_rd) : word_form.TextBox11.Text = o_rd 
		Input(1, o_rd) : word_form.TextBox12.Text = o_rd 
		Input(1, o_rd) : word_form.TextBox13.Text = o_rd 
		Input(1, o_rd) : word_form.TextBox14.Text = o_rd 
		Input(1, o_rd) : word_form.TextBox15.Text = o_rd 
		Input(1, o_rd) : word_form.TextBox16.Text = o_rd 
		
		' Puts the quotes back so the form shows the user's text again. A write error before this
		' point jumps to L5 and leaves "%%%" in the boxes.
		word_form.TextBox1.Text = Replace(word_form.TextBox1.Text, "%%%", Chr(34))
		word_form.TextBox2.Text = Replace(word_form.TextBox2.Text, "%%%", Chr(34))
		word_form.TextBox3.Text = Replace(word_form.TextBox3.Text, "%%%", Chr(34))
		word_form.TextBox4.Text = Replace(word_form.TextBox4.Text, "%%%", Chr(34))
		word_form.TextBox5.Text = Replace(word_form.TextBox5.Text, "%%%", Chr(34))
		word_form.TextBox7.Text = Replace(word_form.TextBox7.Text, "%%%", Chr(34))
		word_form.TextBox11.Text = Replace(word_form.TextBox11.Text, "%%%", Chr(34))
		
		Input(1, o_rd) : word_form.Label8.Text = o_rd 
		Input(1, o_rd) : word_form.Label9.Text = o_rd 
		Input(1, o_rd) : os.TextBox9.Text = o_rd 
		' f(j,119) comes alone. Columns 120-121 appear only near the end of the file, after
		' 122-128.
		For j = 1 To kk
			Input(1, f(j, 119)) 
		Next j
		Input(1, o_rd) : os.CheckBox10.Checked = o_rd 
		Input(1, o_rd) : m_opti.Checked = o_rd 
		Input(1, o_rd) : aut.HomeMenuItem.Text = o_rd 
		Input(1, o_rd) : acad.Text4.Text = o_rd 
		' Five values per foundation, f 122 to 126.
		For j = 1 To kk
			Input(1, f(j, 122)) 
			Input(1, f(j, 123)) 
			Input(1, f(j, 124)) 
			Input(1, f(j, 125)) 
			Input(1, f(j, 126)) 
		Next j
		
		' sgem_z has the same shape as sgem, seven values per foundation.
		For j = 1 To kk
			For k = 1 To 7
				Input(1, sgem_z(j, k)) 
			Next k
		Next j
		' Two values per foundation, f 127 and 128.
		For j = 1 To kk
			For k = 127 To 128
				Input(1, f(j, k)) 
			Next k
		Next j
		Input(1, o_rd) : m_seism_fkor.Checked = o_rd 
		' promerz's SelectedIndex fields follow the same rule as acad's: an index outside the
		' combo's items ends the read at L5.
		Input(1, o_rd) : promerz.Combo1.SelectedIndex = o_rd 
		Input(1, o_rd) : promerz.Text44.Text = o_rd 
		Input(1, o_rd) : promerz.TextBox6.Text = o_rd 
		Input(1, o_rd) : promerz.RadioButton1.Checked = o_rd 
		Input(1, o_rd) : promerz.RadioButton2.Checked = o_rd 
		Input(1, o_rd) : promerz.TextBox1.Text = o_rd 
		Input(1, o_rd) : promerz.RadioButton3.Checked = o_rd 
		Input(1, o_rd) : promerz.RadioButton4.Checked = o_rd 
		Input(1, o_rd) : promerz.ComboBox1.SelectedIndex = o_rd 
		Input(1, o_rd) : promerz.CheckBox1.Checked = o_rd 
		Input(1, o_rd) : promerz.ComboBox2.SelectedIndex = o_rd 
		Input(1, o_rd) : promerz.RadioButton5.Checked = o_rd 
		Input(1, o_rd) : promerz.RadioButton6.Checked = o_rd 
		Input(1, o_rd) : promerz.ComboBox3.SelectedIndex = o_rd 
		Input(1, o_rd) : promerz.TextBox4.Text = o_rd 
		Input(1, o_rd) : promerz.TextBox7.Text = o_rd 
		
		Input(1, o_rd) : promerz.TextBox2.Text = o_rd 
		Input(1, o_rd) : promerz.TextBox3.Text = o_rd 
		' Column 19 is the last of DetailGrid1's separate column passes.
		skvaj.DetailGrid1.Col = 19
		For j = 1 To skvaj.DetailGrid1.Rows - 1
			skvaj.DetailGrid1.Row = j
			Input(1, o_rd) : skvaj.DetailGrid1.Text = o_rd 
		Next j
		
		Input(1, s_public_plan_skv_tb1) 
		
		Input(1, b_arm_sp63) 
		' i_kol_import bounds five later blocks: sros with 128, igemp1 with 16, srosk with 302,
		' sfm1 with 3 and nkif with 41. That is 490 values per import.
		Input(1, i_kol_import) 
		' Unlike dg1, all RowCount rows are written here.
		Input(1, i_rd) : PlanForm.dgv1.RowCount = i_rd 
		' Rows 0 to RowCount-1, six cells each. A stored 4 gives 24 fields.
		For j = 0 To PlanForm.dgv1.RowCount - 1
			For k = 0 To 5
				If PlanForm.dgv1.Item(k, j).Value = Nothing Then
					txt = ""
				Else
					txt = PlanForm.dgv1.Item(k, j).Value.ToString
				End If
				' Each cell is read as a String and stored as a String, whatever type it held
				' before.
				Input(1, txt) : PlanForm.dgv1.Item(k, j).Value = txt
			Next k
		Next j
		'<09.09.2022 импорт из ИГЕМПЛАН sros>
		For l = 1 To i_kol_import
			' sros: 128 values per import, k inner.
			For k = 1 To 128
				Input(1, sros(l, k)) 
			Next k
		Next l
		'</09.09.2022 импорт из ИГЕМПЛАН sros>
		'<24.04.2023 ввод первой отметки на новую площадку ish_f1>
		For l = 0 To PlanForm.dgv1.RowCount
			' l runs from 0 to RowCount inclusive, which is RowCount+1 values. With RowCount 3,
			' ish_f1(0) to ish_f1(3) are read, four fields.
			Input(1, ish_f1(l)) 
		Next l
		'</24.04.2023 ввод первой отметки на новую площадку ish_f1>
		'<22.05.2023 сохранение igemp1>
		For l = 1 To i_kol_import
			' igemp1 slots 0 to 15 per import.
			For k = 0 To 15
				Input(1, igemp1(l, k)) 
			Next k
		Next l
		'</22.05.2023 сохранение igemp1>
		
		'<04.06.2023 сохранение srosk>
		For l = 1 To i_kol_import
			' srosk slots 0 to 301 per import, 302 fields each.
			For k = 0 To 301
				Input(1, srosk(l, k)) 
			Next k
		Next l
		'</04.06.2023 сохранение srosk>
		'<18.06.2023 сохранение sfm1>
		For l = 1 To i_kol_import
			' sfm1 slots 0 to 2 per import.
			For k = 0 To 2
				Input(1, sfm1(l, k)) 
			Next k
		Next l
		'</18.06.2023 сохранение sfm1>
		'<25.09.2023 ishf_zabivnoy>
		Input(1, o_rd) : sh_f.TextBox1.Text = o_rd 
		' The button's background comes as an OLE colour integer.
		Input(1, o_rd) : sh_f.Button2.BackColor = ColorTranslator.FromOle(o_rd) 
		
		'</25.09.2023 ishf_zabivnoy>
		'<06.03.2024 NKIF>
		For l = 1 To i_kol_import
			' nkif slots 0 to 40 per import.
			For k = 0 To 40
				Input(1, nkif(l, k)) 
			Next k
		Next l
		'</06.03.2024 NKIF>
		
		'<13.03.2024 irezerv>
		For j = 1 To kk
			' Six values per foundation, f 129 to 134.
			For k = 129 To 134
				Input(1, f(j, k)) 
			Next k
		Next j
		' The current backup slot number is stored in the project.
		Input(1, irezerv) 
		'</13.03.2024 irezerv>
		
		'<09.04.2024 zatochka>
		For j = 1 To kk
			' Six values per foundation, f 135 to 140.
			For k = 135 To 140
				Input(1, f(j, k)) 
			Next k
		Next j
		'</09.04.2024 zatochka>
		'<18.04.2024>
		For j = 1 To kk
			' Twenty values per foundation, f 141 to 160.
			For k = 141 To 160
				'svaiy
				Input(1, f(j, k)) 
			Next k
		Next j
		'</18.04.2024>
		
		'<07.06.2024>
		For j = 1 To kk
			' Five values per foundation, f 161 to 165.
			For k = 161 To 165
				'zax_pije
				Input(1, f(j, k)) 
			Next k
		Next j
		'</07.06.2024>
		
		Input(1, o_rd) : aut.m_podg_tol.Text = o_rd 
		
		Input(1, o_rd) : fact_m.m_podg.Text = o_rd 
		Input(1, o_rd) : fact_m.m_podl.Text = o_rd 
		Input(1, o_rd) : m_nesush.Checked = o_rd 
		Input(1, o_rd) : QSp63Item.Checked = o_rd 
		' b_fom_plus is a scalar sitting between this form's check items and the stoyka controls.
		Input(1, b_fom_plus) 
		' The stoyka fields are single control values in a fixed order. Its SelectedIndex fields
		' end the read at L5 if the index is outside the combo's items.
		Input(1, o_rd) : stoyka.SecondaryComboBox.SelectedIndex = o_rd 
		Input(1, o_rd) : stoyka.TextBoxSix.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxFive.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxFour.Text = o_rd 
		Input(1, o_rd) : stoyka.RadioButtonSix.Checked = o_rd 
		Input(1, o_rd) : stoyka.RadioButtonFive.Checked = o_rd 
		Input(1, o_rd) : stoyka.TextBox3.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxNine.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxTen.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxEleven.Text = o_rd 
		Input(1, o_rd) : stoyka.ParameterTextBox24.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxTwelve.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxThirteen.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxFourteen.Text = o_rd 
		Input(1, o_rd) : stoyka.ParameterTextBox26.Text = o_rd 
		Input(1, o_rd) : stoyka.ParameterTextBox15.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxSixteen.Text = o_rd 
		Input(1, o_rd) : stoyka.ParameterTextBox17.Text = o_rd 
		Input(1, o_rd) : stoyka.ParameterTextBox25.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxEighteen.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxNineteen.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxTwenty.Text = o_rd 
		Input(1, o_rd) : stoyka.ParameterTextBox27.Text = o_rd 
		Input(1, o_rd) : stoyka.ParameterTextBox21.Text = o_rd 
		Input(1, o_rd) : stoyka.ParameterTextBox22.Text = o_rd 
		Input(1, o_rd) : stoyka.ParameterTextBox23.Text = o_rd 
		Input(1, o_rd) : stoyka.OptionCheckBox2.Checked = o_rd 
		Input(1, o_rd) : stoyka.ParameterComboBox3.SelectedIndex = o_rd 
		Input(1, o_rd) : stoyka.Button7.Text = o_rd 
		' b_mno is a scalar placed inside the stoyka sequence.
		Input(1, b_mno) 
		Input(1, o_rd) : stoyka.PrimaryComboBox.SelectedIndex = o_rd 
		Input(1, o_rd) : stoyka.RadioButtonOne.Checked = o_rd 
		Input(1, o_rd) : stoyka.RadioButtonTwo.Checked = o_rd 
		Input(1, o_rd) : stoyka.TextBoxOne.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxSeven.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxTwo.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxEight.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBoxThree.Text = o_rd 
		Input(1, o_rd) : stoyka.ParameterTextBox28.Text = o_rd 
		Input(1, o_rd) : stoyka.TextBox32.Text = o_rd 
		
		Input(1, o_rd) : stoyka.RadioButtonSeven.Checked = o_rd 
		Input(1, o_rd) : stoyka.RadioButtonEight.Checked = o_rd 
		Input(1, o_rd) : stoyka.RadioButtonThree.Checked = o_rd 
		Input(1, o_rd) : stoyka.RadioButtonFour.Checked = o_rd 
		
		Input(1, o_rd) : stoyka.ParameterComboBox4.SelectedIndex = o_rd 
		'<29.08.2024>
		Input(1, i_rd) : stoyka.ItemsGrid.RowCount = i_rd 
		' Same rule as for sh_kot.dg1: RowCount-1 rows of five fields each, and dg2 below has
		' eleven.
		For j = 0 To stoyka.ItemsGrid.RowCount - 2
			' Five cells per row, over rows 0 to RowCount-2.
			For k = 0 To 4
				Input(1, o_rd) : stoyka.ItemsGrid.Item(k, j).Value = o_rd 
			Next k
		Next j
		Input(1, i_rd) : stoyka.LoadDataGrid2.RowCount = i_rd 
		' Eleven cells per row, columns 0 to 10, using the same RowCount-2 bound.
		For j = 0 To stoyka.LoadDataGrid2.RowCount - 2
			For k = 0 To 10
				Input(1, o_rd) : stoyka.LoadDataGrid2.Item(k, j).Value = o_rd 
			Next k
		Next j
		'</29.08.2024>
		
		Input(1, o_rd) : aut.m_kategor.Text = o_rd 
		' Slots 25 to 48 of hb, bx, by and vb_ come with cbv, which is read only here. That is 24
		' × 5 = 120 values per g step, 720 per item.
		For d = 1 To aut.Combo1.Items.Count
			For g = 1 To 6
				For fl = 25 To 48
					Input(1, hb(d, g, fl)) 
					Input(1, bx(d, g, fl)) 
					Input(1, by(d, g, fl)) 
					Input(1, vb_(d, g, fl)) 
					Input(1, cbv(d, g, fl)) 
				Next fl
			Next g
		Next d
		'23 08 2020
		For d = 1 To aut.Combo1.Items.Count
			' vbm1 slots 1 to 37: 37 × 6 = 222 values per item.
			For g = 1 To 6
				For fl = 1 To 37
					Input(1, vbm1(d, g, fl)) 
				Next fl
			Next g
		Next d
		'23 08 2020
		
		'<30.09.2024>
		Input(1, o_rd) : m_sloi.Checked = o_rd 
		' 21 interleaved pairs: i_ms1_mark(j), then i_ms1_mater(j), for j = 0 to 20.
		For j = 0 To 20
			Input(1, i_ms1_mark(j)) 
			Input(1, i_ms1_mater(j)) 
		Next j
		
		
		'</30.09.2024>
		
		'<09.10.2024>
		For l = 3001 To 6000
			' The third fixed slice of ish_f, 3000 values whatever the project size.
			Input(1, ish_f(l)) 
		Next l
		
		' Writes nothing when kk is 3000 or less; rows 1-3000 were written earlier.
		For j = 3001 To kk
			Input(1, f(j, 79)) : Input(1, f(j, 80)) 
		Next j
		
		' f(j,81) for foundations above 3000, the counterpart of the fixed 1-3000 block.
		For j = 3001 To kk
			Input(1, f(j, 81)) 
		Next j
		'</09.10.2024>
		
		Input(1, o_rd) : aut.m_podl_30.Checked = o_rd 
		' aut.m_podl_35 and m_podl_40 follow m_podl_30 as three check states.
		Input(1, o_rd) : aut.m_podl_35.Checked = o_rd 
		Input(1, o_rd) : aut.m_podl_40.Checked = o_rd 
		
		For j = 1 To kk
			' f(j,120) and f(j,121) per foundation.
			Input(1, f(j, 120)) 
			Input(1, f(j, 121)) 
		Next j
		
		'<06.11.2024>
		For j = 1 To kk
			' f(j,168) is the last field read. Anything after it in the file is left unread.
			Input(1, f(j, 168)) 
		Next j
		'</06.11.2024>
		
		On Error GoTo 0
L3:
		' L3 is reached on both paths: by falling through after the last field, and by Resume L3
		' from the handler. So channel 1 is always closed here.
		FileClose(1)
		FlexGrid.Visible = True
		' Example: kk = 10 gives Minimum 1 and Maximum 26. With LargeChange 17, the highest value
		' a user can scroll to is 26 - 17 + 1 = 10. With kk = 0, Minimum 0 and Maximum 16 allow
		' only 0.
		If kk <> 0 Then MarkScrollBar.Minimum = 1 Else MarkScrollBar.Minimum = 0
		MarkScrollBar.Maximum = kk + 16
		MarkScrollBar.LargeChange = 17
		' _selectedIndex from the file is capped at kk. With 12 stored and kk = 8 it becomes 8.
		' Smaller values are left as they are.
		If _selectedIndex > kk Then _selectedIndex = kk
		' pocaz runs on both paths, after the scroll bar limits and the cap have been set.
		pocaz()
		Exit Sub
L5:
		' The message is the only signal of failure. After it, only the path, sf2 and title are
		' restored; every array and control filled before the failing field keeps its new value.
		MsgBox("Ошибка чтения файла", MsgBoxStyle.Critical, "Открытие файла")
		' Файл не принят: путь и заголовок остаются от прежнего проекта, следующее сохранение идет в него.
		SaveFilePath = s_path : sf2 = s_sf2 : Me.Text = s_title
		' Resume L3 clears the error and continues at L3. The file is closed, the grid shown and
		' pocaz called even after a failed read.
		Resume L3
	End Sub
End Class
