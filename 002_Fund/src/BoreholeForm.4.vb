' Imports geology data from a text file into the soil-element grid, the borehole grid and the
' lskv/nskv arrays, and switches between paired grid views. Label17x_Click reads three
' marker-delimited sections in a fixed order: soil elements into BackupGrid, then boreholes into
' BoreholeGrid with their layers into lskv, then subsidence tables into nskv. Each section depends
' on the one before it, because layer soil numbers are looked up in BackupGrid and subsidence
' records look up borehole names in BoreholeGrid. Label18 and Label19 swap which grid pair is
' visible and record the choice in ms_vis, and a double-click on BaseGrid cycles small integer
' codes kept in ibaza1.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class skvaj
	Inherits System.Windows.Forms.Form

	Public WithEvents Command6 As System.Windows.Forms.Button
	''' <summary>
	''' Shown in place of BoreholeSummaryGrid when Label19 is clicked, and hidden again by Label18.
	''' </summary>
	Public WithEvents BoreholeDetailGrid As AxMSFlexGridLib.AxMSFlexGrid
	
	''' <summary>
	''' Reads everything through file number 1 with sequential Input calls, so fields must appear in
	''' exactly the order consumed below. Every validation failure jumps to the shared
	''' close-and-refresh block, which keeps any rows already imported.
	''' </summary>
	Private Sub Label17x_Click()
Dim zag As Object
Dim i As Short
Dim j As Short
Dim i1 As Short
Dim j1 As Short
Dim i3 As Short
Dim j3 As Short
Dim k As Short
Dim m As Short
Dim nn As Short
Dim read7 As Object
Dim cvet As Object
Dim hol As Single
Dim nom As String
Dim nag As String
Dim dob As Single
Dim dobs As String
Dim hold As String
Dim holdd As Single
Dim menu7 As Object
Dim ingeo As Object
Dim s_geo As Short
Dim x111 As Short
Dim kol As Short
Dim nsloy As Object
Dim hol1 As String
Dim zaza As Integer
Dim kop As Short
Dim kdd As Integer
Dim kdd1 As Integer
Dim kugd As Integer
Dim kugd1 As Short
Dim k1 As Short
Dim u131 As Short
Dim oldFile As String
Dim lastFile As String
Dim colAdded As Boolean

x111 = MsgBox("Загрузить данные по геологии из файла ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Геология")
If x111 = MsgBoxResult.No Then GoTo konec1

' x111 is a multiplier to millimetres: thicknesses given in metres are scaled by 1000, thicknesses
' already in mm by 1.
x111 = MsgBox("Толщины слоев заданы в мм ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Геология")
If x111 = MsgBoxResult.No Then
x111 = 1000
Else
x111 = 1
End If
My.Forms.Fund.getfileOpen.Title = "Открытие файла"
My.Forms.Fund.getfileOpen.Filter = "Фаилы (*.txt)|*.txt|Все файлы (*.*)|*.*"
' A failure while showing the dialog resumes at the cleanup block instead of raising.
On Error GoTo 987
oldFile = lastFile
If Not My.Forms.Fund.getfileOpen.ShowDialog() = System.Windows.Forms.DialogResult.OK Then Exit Sub
On Error GoTo 0
Dim getfile As String = My.Forms.Fund.getfileOpen.FileName
If getfile = "" Then
Exit Sub
End If
On Error GoTo file_err
FileOpen(1, getfile, OpenMode.Input)
34:


' Skips tokens until the element-section start marker; a file without it ends in the read-error
' handler at end of file.
Input(1, zag)
If InStr(1, zag, "zenmetro_geo_element_start") <= 0 Then
GoTo 34
End If

346:


j1 = 0
' A temporary extra column is added for the import; colAdded makes the cleanup block remove it
' again.
BackupGrid.Cols = BackupGrid.Cols + 1
colAdded = True

353:
For i1 = 0 To BackupGrid.Cols
' Column 14 is not read from a token: three tokens are read as an RGB colour, each required to be
' in 0..255, and painted as that cell's background, and then reading continues at column 16.
If i1 = 14 Then
i1 = 15
BackupGrid.Col = BackupGrid.Col + 1
Input(1, cvet)
k = Val(cvet)
Input(1, cvet)
m = Val(cvet)
Input(1, cvet)
nn = Val(cvet)
If k < 0 Or m < 0 Or nn < 0 Or k > 255 Or m > 255 Or nn > 255 Then
MsgBox("Задан неверный номер цвета ИГЭ !", MsgBoxStyle.Critical, "Ошибка")
GoTo 64
End If
BackupGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(RGB(CInt(k), CInt(m), CInt(nn)))
End If

302:


Input(1, cvet)

If InStr(1, cvet, "zenmetro_geo_element_end") > 0 Then GoTo 347
' Setting Rows to 1 and then 2 drops all old element rows before the first new one is written,
' leaving the header and one row to fill.
If j1 = 0 Then
BackupGrid.Rows = 1
BackupGrid.Rows = 2
j1 = 1
BackupGrid.Row = 1
End If
If i1 = 0 Then
BackupGrid.Col = 0
Else
BackupGrid.Col = BackupGrid.Col + 1
End If
' Field 16 is a weathering code: 0..3 are replaced by the matching Russian words, and other values
' are stored unchanged.
If i1 = 16 Then
If Val(cvet) = 0 Then cvet = "невыветрелый"
If Val(cvet) = 1 Then cvet = "слабовыветрелый"
If Val(cvet) = 2 Then cvet = "выветрелый"
If Val(cvet) = 3 Then cvet = "сильновыветрелый"
End If
' Fields 3 and 4 share one cell, written as "field3/field4". Field 3 is held in nom and the next
' token is read straight away as field 4.
If i1 = 3 Then
nom = cvet
i1 = 4
GoTo 302
End If
If i1 <> 4 Then
BackupGrid.Text = cvet
Else
BackupGrid.Col = BackupGrid.Col - 1
BackupGrid.Text = VB6.Format(nom, "0") & "/" & VB6.Format(cvet, "0")
End If
' Only the first comma is turned into a period, because Val stops at a comma. For example "1,5"
' becomes "1.5".
s_geo = InStr(1, BackupGrid.Text, ",", CompareMethod.Text)
If s_geo > 0 Then
BackupGrid.Text = Strings.Left(BackupGrid.Text, s_geo - 1) & "." & Strings.Right(BackupGrid.Text, Len(BackupGrid.Text) - s_geo)
End If

Next i1
BackupGrid.Rows = BackupGrid.Rows + 1
BackupGrid.Row = BackupGrid.Row + 1
GoTo 353

' проверка на одинаковые ИГЭ
347:

' The grid always keeps one trailing empty row, so rows 1..Rows-2 are the data rows compared for
' duplicate names in column 1.
BackupGrid.Col = 1
For i1 = 1 To BackupGrid.Rows - 2
BackupGrid.Row = i1
menu7 = BackupGrid.Text
For j1 = i1 + 1 To BackupGrid.Rows - 2
BackupGrid.Row = j1
nag = BackupGrid.Text
If menu7 = nag Then
MsgBox("Заданы одинаковые наименования ИГЭ (" & nag & ")!", MsgBoxStyle.Critical, "Ошибка")
GoTo 64
End If
Next j1
Next i1

' Tokens are skipped until the borehole-section marker, and the duplicate check is repeated for
' each skipped token.
Input(1, cvet)
If InStr(1, cvet, "zenmetro_geo_skvaj_start") <= 0 Then
GoTo 347
End If

3467:

j = 0

3533:
 ' Each borehole record has four fields: name, collar elevation (hol), groundwater level (dob) and
 ' aquitard elevation (holdd).
 For i = 0 To 3
3022:
 Input(1, ingeo)
 If i = 0 Then
 nag = ingeo
 ' The characters * and ~ are rejected in borehole names.
 If InStr(1, nag, "*") > 0 Then
 		  MsgBox("Символ * зарезервирован программой. Перезадайте имя (номер) скважины.", MsgBoxStyle.Information, "Скважина")
 		  GoTo 64
 		  End If
 If InStr(1, nag, "~") > 0 Then
 		  MsgBox("Символ ~ зарезервирован программой. Перезадайте имя (номер) скважины.", MsgBoxStyle.Information, "Скважина")
 		  GoTo 64
 		  End If
 
 		  End If
 If i = 1 Then
 nom = Str(ingeo)
 s_geo = InStr(1, nom, ",", CompareMethod.Text)
 If s_geo > 0 Then
 nom = Strings.Left(nom, s_geo - 1) & "." & Strings.Right(nom, Len(nom) - s_geo)
 End If
 hol = Val(nom)
 End If
 If i = 2 Then
 dobs = Str(ingeo)
 s_geo = InStr(1, dobs, ",", CompareMethod.Text)
 If s_geo > 0 Then
 dobs = Strings.Left(dobs, s_geo - 1) & "." & Strings.Right(dobs, Len(dobs) - s_geo)
 End If
 dob = Val(dobs)
 End If
 If i = 3 Then
 hold = Str(ingeo)
 s_geo = InStr(1, hold, ",", CompareMethod.Text)
 If s_geo > 0 Then
 hold = Strings.Left(hold, s_geo - 1) & "." & Strings.Right(hold, Len(hold) - s_geo)
 End If
 holdd = Val(hold)
 End If
 
 ' A groundwater level above the collar is clamped to the collar, and the clamped value is also
 ' the one written to the grid.
 If dob > hol And i = 2 Then
 MsgBox("Для скважины " & nag & " задана отметка УГВ выше отметки устья. Отметка УГВ принята равной отметке устья", MsgBoxStyle.Critical, "Ошибка")
 dob = hol
 ingeo = hol
 End If

If holdd > dob And i = 3 Then
 MsgBox("Для скважины " & nag & " задана отметка водоуопора выше отметки УГВ.", MsgBoxStyle.Critical, "Ошибка")
 GoTo 64
End If

 If InStr(1, ingeo, "zenmetro_geo_skvaj_end") > 0 Then
 GoTo 348
 End If
If j = 0 Then
BoreholeGrid.Rows = 1
BoreholeGrid.Rows = 2
j = 1
BoreholeGrid.Row = 1
End If
If i = 0 Then
BoreholeGrid.Col = 0
Else
BoreholeGrid.Col = BoreholeGrid.Col + 1
End If
' Before the name is written, it is compared with the existing data rows, and a repeated name
' aborts the import.
If BoreholeGrid.Col = 0 Then
BoreholeGrid.Visible = False
 For i1 = 1 To BoreholeGrid.Rows - 2
 BoreholeGrid.Row = i1
 If nag = BoreholeGrid.Text Then
 MsgBox("Повтор скважины с номером (именем) " & nag, MsgBoxStyle.Critical, "Скважины")
 GoTo 64
 End If
 Next i1
End If
BoreholeGrid.Row = BoreholeGrid.Rows - 1
BoreholeGrid.Text = ingeo
s_geo = InStr(1, BoreholeGrid.Text, ",", CompareMethod.Text)
If s_geo > 0 Then
BoreholeGrid.Text = Strings.Left(BoreholeGrid.Text, s_geo - 1) & "." & Strings.Right(BoreholeGrid.Text, Len(BoreholeGrid.Text) - s_geo)
End If
Next i

 ' Checked after the row is filled, so the 1001st borehole is rejected.
 If BoreholeGrid.Rows = 1002 Then
 		  MsgBox("Общее количество скважин не более 1000 шт.", MsgBoxStyle.Exclamation, "Скважины")
 		  GoTo 64
 		  End If
 
 BoreholeGrid.Rows = BoreholeGrid.Rows + 1
 BoreholeGrid.Row = BoreholeGrid.Row + 1

 ' Elevations are tracked as whole millimetres. For example, a collar at 150.0 gives a first layer
 ' top (zaza) of 150000.
 zaza = hol * 1000
 Input(1, kol)
  ' Layer counts above 30 are rejected, because lskv holds 30 soil slots (1+j) and 30 thickness
  ' slots (31+j) per borehole.
  If kol > 30 Then
 		  MsgBox("Количество слоев не более 30.", MsgBoxStyle.Critical, "Скважины")
 		  GoTo 64
 		  End If
 
' lskv is indexed by the BoreholeGrid row of this borehole; Row has already moved to the new empty
' row, hence the -1.
lskv(BoreholeGrid.Row - 1, 1) = kol
 kop = 0

 For j1 = 1 To kol
 Input(1, nsloy)
 Input(1, read7)
 hol1 = Str(nsloy)
 s_geo = InStr(1, hol1, ",", CompareMethod.Text)
 If s_geo > 0 Then
 hol1 = Strings.Left(hol1, s_geo - 1) & "." & Strings.Right(hol1, Len(hol1) - s_geo)
 End If
 nom = Str(read7)
 s_geo = InStr(1, nom, ",", CompareMethod.Text)
 If s_geo > 0 Then
 nom = Strings.Left(nom, s_geo - 1) & "." & Strings.Right(nom, Len(nom) - s_geo)
 End If
 ' kdd keeps the layer top and zaza becomes its bottom. A 2 m layer from 150000 with x111=1000
 ' ends at 148000.
 kdd = zaza
 zaza = zaza - Val(nom) * x111
 kugd = 0
 kugd1 = 1
 ' A layer that the groundwater level crosses is split in two. With groundwater 149.0, 148999.99 >
 ' 148000 and 150000 > 149000, so the layer becomes 150000→149000 and 149000→148000.
 If (dob * 1000 - 0.01) > zaza And (zaza + Val(nom) * x111) > CInt(dob * 1000) Then
 kugd = (dob * 1000)
 kugd1 = 2
 End If
 ' On the second part of a split, kop shifts the storage slots by one and the stored layer count
 ' grows, so the 30 limit is checked again.
 For k1 = 1 To kugd1
 If kugd1 = 2 And k1 = 1 Then
 kdd1 = zaza
 zaza = kugd
 End If
 If kugd1 = 2 And k1 = 2 Then
 zaza = kdd1
 kop = kop + 1
 lskv(BoreholeGrid.Row - 1, 1) = lskv(BoreholeGrid.Row - 1, 1) + 1
 End If
 If kol + kop > 30 Then
 	  MsgBox("При разбивке слоев по УГВ количество слоев более 30!", MsgBoxStyle.Critical, "Скважины")
 		  GoTo 64
 End If
 ' u131 marks a sub-layer as above the groundwater level (0) or below it (1), judged by its bottom
 ' elevation with a 0.01 mm tolerance.
 If zaza >= (dob * 1000 - 0.01) Then
 u131 = 0
 Else
 u131 = 1
 End If
 ' The matching element must have the layer's soil number in column 0 and the same above/below
 ' flag in the last column. Without a match the import aborts.
 For i3 = 1 To BackupGrid.Rows - 2
 BackupGrid.Col = 0
 BackupGrid.Row = i3
 If Val(BackupGrid.Text) = Val(hol1) Then
 BackupGrid.Col = BackupGrid.Cols - 1
 If Val(BackupGrid.Text) = u131 Then GoTo 3452
 End If
 Next i3
' не найден геологич. элемент
 If u131 = 0 Then
 MsgBox("Для скважины " & nag & " не заданы характеристики грунта номер " & hol1 & " выше УГВ.", MsgBoxStyle.Critical, "Ошибка")
 GoTo 64
 End If
 If u131 = 1 Then
 MsgBox("Для скважины " & nag & " не заданы характеристики грунта номер " & hol1 & " ниже УГВ.", MsgBoxStyle.Critical, "Ошибка")
 GoTo 64
 End If
3452:
 ' Stores the matched element's grid row and the sub-layer thickness in mm (top minus bottom). In
 ' the split example each part is 1000.
 lskv(BoreholeGrid.Row - 1, 1 + j1 + kop) = BackupGrid.Row
 lskv(BoreholeGrid.Row - 1, 31 + j1 + kop) = kdd - zaza
 kdd = zaza
 Next k1
 Next j1
 GoTo 3533

' чтение данных по скважинам окончено

' чтение данных по просадке

348:


Input(1, cvet)
If InStr(1, cvet, "zenmetro_geo_prosad_start") <= 0 Then
GoTo 348
End If


Do
34677:
Input(1, cvet)
If InStr(1, cvet, "zenmetro_geo_prosad_end") > 0 Then
GoTo 891
End If

' Borehole names in this section must already exist in BoreholeGrid column 0, and the matching row
' index i keys nskv.
nag = VB6.Format(cvet, "")
BoreholeGrid.Visible = False
BoreholeGrid.Col = 0
For i = 1 To BoreholeGrid.Rows - 1
 BoreholeGrid.Row = i
 If nag = BoreholeGrid.Text Then GoTo 948
Next i

MsgBox("В таблице данных по просадке задана скважина " & nag & ", не приведенная в списке скважин (таблица 2)", MsgBoxStyle.Critical, "Данные по просадке")
GoTo 64

948:

Input(1, cvet)
' At most 30 depth rows are accepted, and a mode value of 2 is recorded by storing the row count
' as a negative number.
j3 = Val(cvet)
If j3 > 30 Then
 		  MsgBox("Количество строк (глубин) не более 30.", MsgBoxStyle.Critical, "Данные по просадке")
 		  GoTo 64
End If
nskv(i, 1) = j3
Input(1, cvet)
nn = Val(cvet)
If nn = 2 Then
nskv(i, 1) = -j3
End If
' Each depth row carries five values stored in blocks of 30 (2, 32, 62, 92, 122 plus the row
' index); the second value is divided by 9.806652 before it is stored.
For i1 = 0 To j3 - 1
Input(1, cvet)
s_geo = InStr(1, cvet, ",", CompareMethod.Text)
If s_geo > 0 Then
cvet = Strings.Left(cvet, s_geo - 1) & "." & Strings.Right(cvet, Len(cvet) - s_geo)
End If
nskv(i, 2 + i1) = Val(cvet)
Input(1, cvet)
s_geo = InStr(1, cvet, ",", CompareMethod.Text)
If s_geo > 0 Then
cvet = Strings.Left(cvet, s_geo - 1) & "." & Strings.Right(cvet, Len(cvet) - s_geo)
End If
nskv(i, 32 + i1) = Val(cvet) / 9.806652
Input(1, cvet)
s_geo = InStr(1, cvet, ",", CompareMethod.Text)
If s_geo > 0 Then
cvet = Strings.Left(cvet, s_geo - 1) & "." & Strings.Right(cvet, Len(cvet) - s_geo)
End If
nskv(i, 62 + i1) = Val(cvet)
Input(1, cvet)
s_geo = InStr(1, cvet, ",", CompareMethod.Text)
If s_geo > 0 Then
cvet = Strings.Left(cvet, s_geo - 1) & "." & Strings.Right(cvet, Len(cvet) - s_geo)
End If
nskv(i, 92 + i1) = Val(cvet)
Input(1, cvet)
s_geo = InStr(1, cvet, ",", CompareMethod.Text)
If s_geo > 0 Then
cvet = Strings.Left(cvet, s_geo - 1) & "." & Strings.Right(cvet, Len(cvet) - s_geo)
End If
nskv(i, 122 + i1) = Val(cvet)
Next i1
Loop
891:
On Error GoTo 0
BoreholeGrid.Visible = True
64:
' Normal completion and every validation abort end here: the file is closed and the rest of the
' refresh runs.
BoreholeGrid.Visible = True
FileClose(1)


' Renumbers column 0 sequentially, which matches the grid row numbers already stored in lskv.
BackupGrid.Col = 0
For i = 1 To BackupGrid.Rows - 2
BackupGrid.Row = i
BackupGrid.Text = Str(i)
Next i
97:
' The read-error and dialog-error handlers resume here, skipping the renumbering but still
' dropping the temporary column and refreshing.
If colAdded Then BackupGrid.Cols = BackupGrid.Cols - 1
 
  ms6_ms1()
' Проверка - по новому набору грунтов, уже перенесенному в DetailGrid1.
Command2_Click(Command2, New System.EventArgs())
  BackupGrid.Visible = False
  ms_color()
  BackupGrid.Visible = True
  		   BoreholeGrid.Visible = False
		   ms_color_ms3()
           BoreholeGrid.Visible = True
  	    BoreholeGrid.Visible = True
  
konec1:
Exit Sub
' сообщения об ошибках
file_err:


MsgBox("Ошибка чтения файла", MsgBoxStyle.Critical, "Чтение файла")
FileClose(1)


Resume 97
987:

Resume 97

	End Sub
	
	Private Sub Label18_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label18.Click
		' Shows the DetailGrid1/BoreholeSummaryGrid pair; ms_vis=0 records this view.
		DetailGrid1.Visible = True

		BackupGrid.Visible = False
		BoreholeSummaryGrid.Visible = True

		BoreholeDetailGrid.Visible = False

		ms_vis = 0

	End Sub
	
	Private Sub Label19_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label19.Click

		' Before the pair is swapped, each alternate grid is laid exactly over its counterpart so
		' the swap does not move anything on screen.
		BackupGrid.Top = DetailGrid1.Top
		BackupGrid.Left = DetailGrid1.Left
		BackupGrid.Width = DetailGrid1.Width
		BackupGrid.Height = DetailGrid1.Height

		BackupGrid.Visible = True
		DetailGrid1.Visible = False

		BoreholeDetailGrid.Top = BoreholeSummaryGrid.Top
		BoreholeDetailGrid.Left = BoreholeSummaryGrid.Left
		BoreholeDetailGrid.Width = BoreholeSummaryGrid.Width
		BoreholeDetailGrid.Height = BoreholeSummaryGrid.Height

		BoreholeDetailGrid.Visible = True
		BoreholeSummaryGrid.Visible = False
		ms_vis = 1

	End Sub
	
	Private Sub MS8_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BaseGrid.DblClick
		Dim i As Short
		
		' Header row and column are ignored.
		If BaseGrid.Col = 0 Or BaseGrid.Row = 0 Then Exit Sub
		
		i = Val(BaseGrid.Text) + 1
		' Each click adds 1 and wraps: columns 1, 3 and 4 cycle through 0..7 (7 goes to 0), column
		' 2 cycles through 0..2, and other columns keep growing.
		If BaseGrid.Col = 1 And i > 7 Then i = 0
		If BaseGrid.Col = 2 And i > 2 Then i = 0
		If BaseGrid.Col = 3 And i > 7 Then i = 0
		If BaseGrid.Col = 4 And i > 7 Then i = 0
		BaseGrid.Text = Str(i)
		' ibaza1 mirrors the grid cell by the same row and column.
		ibaza1(BaseGrid.Row, BaseGrid.Col) = i
		
	End Sub
	
	Private Sub Label20_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label20.Click
		
		' Clicking this label runs the same action as the Command6 button.
		Command6_Click(Command6, New System.EventArgs())
		
	End Sub
End Class
