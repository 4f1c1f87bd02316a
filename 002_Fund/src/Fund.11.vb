' Menu and button handlers on the Fund form read reinforcement steps, steel resistances,
' extra-moment arms and a machine-details report from dialogs, and write them into the per-mark
' arrays and menu captions. Most numeric handlers follow one pattern: read a string into ss with
' InputBox, reject input whose Val is not positive, replace the first comma with a point so Val
' reads the fraction, put the value in the menu caption, and store it in f for the selected row
' before calling chod. kg_Click rewrites _loadTable columns 6 and 7, then resets f(,13), f(,14)
' and igemp for every row sharing the mark's sname before pocaz runs. m_kl_ish_Click builds a
' multi-line text of hardware and environment values, waits until _pendingInput is filled, and can
' save that text with per-character sums to a .pkl file.
Option Strict Off
Option Explicit On

Imports System

Imports System.Management
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form

	Public Sub ghkh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem05.Click
		ss = InputBox("Введите шаг арматуры в плитной части, (мм) (запоминается для каждой марки индивидуально)", "Исходные данные", "")
		sys9 = sys8
		' Cancel returns an empty string, and Val of that is 0, so cancelling shows this error box
		' instead of leaving silently; the check runs before the comma swap, so ",5" also reads as
		' 0 and is rejected.
		If Val(ss) <= 0 Then
			Dim xx As Short = MsgBox("Некорректное значение !", 16, "Шаг арматуры в подошве")
			Exit Sub
		End If
        ' Val stops at a comma, so "1,5" would read as 1; only the first comma is swapped, giving
        ' "1.5" and Val 1.5.
        Dim ii As Short = InStr(1, ss, ",", CompareMethod.Text)
		If ii > 0 Then
			ss = Strings.Left(ss, ii - 1) & "." & Strings.Right(ss, Len(ss) - ii)
		End If
		MenuItem05.Text = ss & " - Шаг арматуры в плитной части, мм"
		' A step above 400 only raises a warning; the value is still stored below.
		If Val(ss) > 400 Then
			MsgBox("Внимание! Задан шаг, превышающий МАХ допустимый по конструктивным требованиям.", 16, "Шаг арматуры в плитной части")
		End If
		' With no mark selected (index 0) only the caption changes; column 61 holds the plate step
		' of the selected row.
		If _selectedIndex > 0 Then
			f(_selectedIndex, 61) = Val(ss)
			chod()
		End If
	End Sub
	''' <summary>
	''' Toggles the checked state, copying sys8 into sys9 only when unchecking; nnhh runs after
	''' either change.
	''' </summary>
	Public Sub ghrt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FlagOptionOne.Click
		If FlagOptionOne.Checked Then
			sys9 = sys8
			FlagOptionOne.Checked = False
		Else
			FlagOptionOne.Checked = True
		End If
		nnhh()
	End Sub
	''' <summary>
	''' Asks for two steps in turn, face A into f(,60) and face B into f(,73), each checked and
	''' stored as in ghkh_Click; if the second input is rejected the first is already stored and
	''' chod has already run.
	''' </summary>
	Public Sub gjhuy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ColumnStepMenuItem.Click
		ss = InputBox("Введите шаг арматуры в подколоннике по грани А, (мм) (запоминается для каждой марки индивидуально)", "Исходные данные", "")
		sys9 = sys8
		If Val(ss) <= 0 Then
			Dim xx As Short = MsgBox("Некорректное значение !", 16, "Шаг арматуры в подколоннике")
			Exit Sub
		End If
        Dim ii As Short = InStr(1, ss, ",", CompareMethod.Text)
		If ii > 0 Then
			ss = Strings.Left(ss, ii - 1) & "." & Strings.Right(ss, Len(ss) - ii)
		End If
		If Val(ss) > 400 Then
			MsgBox("Внимание! Задан шаг, превышающий МАХ допустимый по конструктивным требованиям.", 16, "Шаг арматуры в подколоннике")
		End If
		If _selectedIndex > 0 Then
			f(_selectedIndex, 60) = Val(ss)
			chod()
		End If
		ss = InputBox("Введите шаг арматуры в подколоннике по грани В, (мм) (запоминается для каждой марки индивидуально)", "Исходные данные", "")
		sys9 = sys8
		If Val(ss) <= 0 Then
			Dim xx As Short = MsgBox("Некорректное значение !", 16, "Шаг арматуры в подколоннике")
			Exit Sub
		End If
		ii = InStr(1, ss, ",", CompareMethod.Text)
		If ii > 0 Then
			ss = Strings.Left(ss, ii - 1) & "." & Strings.Right(ss, Len(ss) - ii)
		End If
		If Val(ss) > 400 Then
			MsgBox("Внимание! Задан шаг, превышающий МАХ допустимый по конструктивным требованиям.", 16, "Шаг арматуры в подколоннике")
		End If
		If _selectedIndex > 0 Then
			f(_selectedIndex, 73) = Val(ss)
			chod()
		End If
		' The caption is built from the stored array values rather than ss, so with _selectedIndex
		' 0 it shows row 0 of f.
		ColumnStepMenuItem.Text = Strings.Format(f(_selectedIndex, 60), "0") & "/" & Strings.Format(f(_selectedIndex, 73), "0") & " - Шаг арматуры в подколоннике по грани А/В, мм"
	End Sub
	Public Sub gtrhy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem43.Click
		MsgBox("Проверка фундамента как ленточного производится при отношении длины к ширине (L/b)>5, поэтому для ленточного фундамента необходимо задавать фундамент длиной L>b*5. При проверке на сдвиг и включенной настройке дополнительно учитывается боковая сила от полезной нагрузки (с одной стороны).", vbInformation, "Сейсмика")
	End Sub
	Private Sub gvgvu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ConfirmButton.Click
		' Copies rows 1 to 7 of column 1 into sbuf(1..7), so sbuf needs an upper bound of at least
		' 7, and into the current mark's sgem, which Fund.4 reads for a given plate (f(,30) = 2).
		GridFive.Col = 1
		Dim i As Short
		For i = 1 To 7
			GridFive.Row = i
			sbuf(i) = GridFive.Text
			If _selectedIndex > 0 Then sgem(_selectedIndex, i) = sbuf(i)
		Next 
	End Sub
	''' <summary>
	''' Same toggle as ghrt_Click, with no follow-up call.
	''' </summary>
	Public Sub hfghr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FlagOptionTwo.Click
		If FlagOptionTwo.Checked Then
			sys9 = sys8
			FlagOptionTwo.Checked = False
		Else
			FlagOptionTwo.Checked = True
		End If
	End Sub
	''' <summary>
	''' The normalized Rs value ends up only in the menu caption text.
	''' </summary>
	Public Sub ieu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles IeuMenuItem.Click
		ss = InputBox("Введите значение сопротивления арматуры Rs, (кг/см2)", "Сопротивление арматуры", "")
		sys9 = sys8
		If Val(ss) <= 0 Then
			Dim xx As Short = MsgBox("Некорректное значение !", 16, "Сопротивление арматуры")
			Exit Sub
		End If
        Dim ii As Short = InStr(1, ss, ",", CompareMethod.Text)
		If ii > 0 Then
			ss = Strings.Left(ss, ii - 1) & "." & Strings.Right(ss, Len(ss) - ii)
		End If
		IeuMenuItem.Text = ss & " - Сопротивление арматуры Rs (кг/см2)"
	End Sub
	Public Sub ieu1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles IeuMenuItemOne.Click
		ss = InputBox("Введите значение сопротивления арматуры Rsc, (кг/см2)", "Сопротивление арматуры", "")
		sys9 = sys8
		If Val(ss) <= 0 Then
			Dim xx As Short = MsgBox("Некорректное значение !", 16, "Сопротивление арматуры")
			Exit Sub
		End If
        Dim ii As Short = InStr(1, ss, ",", CompareMethod.Text)
		If ii > 0 Then
			ss = Strings.Left(ss, ii - 1) & "." & Strings.Right(ss, Len(ss) - ii)
		End If
		IeuMenuItemOne.Text = ss & " - Сопротивление арматуры Rsc (кг/см2)"
	End Sub
	''' <summary>
	''' A click on the image runs the same handler as ActionMenuItem through vr_Click.
	''' </summary>
	Private Sub Image1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image1.Click
		sys9 = sys8
		vr_Click(ActionMenuItem, New System.EventArgs())
	End Sub
	Private Sub Image1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Image1.MouseMove
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
		Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)


		' OLE colours are in BGR order, so &HFF0000 paints the three labels blue.
		Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
		Label10.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
		Label13.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
	End Sub
	Public Sub kg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ApplyMomentMenuItem.Click
		' Without a selected mark the handler does nothing.
		If _selectedIndex = 0 Then Exit Sub
		Dim xx, i, ii As Short
		Dim sr6, sr7 As String
		Dim ss, sbuj As String
		If Text1(1).Visible Then
			MsgBox("Завершите редактирование данных по марке (команда Применить).", 48, "Корректировка исходных данных")
		ElseIf f(_selectedIndex, 37) = 11 Then 
			MsgBox("Недоступно для фундамента оборудования !", 48, "Нагрузки")
		Else
			If _selectedIndex <> 0 Then
				' A mark with f(,122) = 1 is routed to zamoroz and the arms are left unchanged.
				If f(_selectedIndex, 122) = 1 Then
					zamoroz()
					Exit Sub
				End If
			End If
			' Any nonzero value in _loadTable columns 1 to 5 blocks the command; kuso only chooses
			' which message explains it.
			If kuso = 0 And (_loadTable(_selectedIndex, 1) <> 0 Or _loadTable(_selectedIndex, 2) <> 0 Or _loadTable(_selectedIndex, 3) <> 0 Or _loadTable(_selectedIndex, 4) <> 0 Or _loadTable(_selectedIndex, 5) <> 0) Then
				xx = MsgBox("Необходимо отменить разложение вертикальной силы и момента !", 48, "Корректировка исходных данных")
				Exit Sub
			ElseIf kuso = 1 And (_loadTable(_selectedIndex, 1) <> 0 Or _loadTable(_selectedIndex, 2) <> 0 Or _loadTable(_selectedIndex, 3) <> 0 Or _loadTable(_selectedIndex, 4) <> 0 Or _loadTable(_selectedIndex, 5) <> 0) Then 
				xx = MsgBox("Автоматический учет дополнительного момента от смещения подколонника невозможен. Необходимо отменить разложение вертикальной силы и момента !", 48, "Корректировка исходных данных")
				Exit Sub
			End If
			If Text1(1).Visible And sname(_selectedIndex) <> Text1(0).Text Then
				sys9 = sys8
				If _edgeOffsetB >= 0 Then
					sr7 = Str(_edgeOffsetB)
				Else
					sr7 = Str(Math.Abs(_edgeOffsetB)) & "max"
				End If
				If _edgeOffsetA >= 0 Then
					sr6 = Str(_edgeOffsetA)
				Else
					sr6 = Str(Math.Abs(_edgeOffsetA)) & "max"
				End If
			Else
				' A negative stored arm means the "max" form, so it becomes the dialog default
				' with its sign dropped: -1.5 gives "1.5max"; Str puts a leading space on positive
				' numbers.
				If _loadTable(_selectedIndex, 7) >= 0 And Strings.Left(Str(_loadTable(_selectedIndex, 7)), 1) <> "-" Then
					sr7 = Str(_loadTable(_selectedIndex, 7))
				Else
					sr7 = Str(Math.Abs(_loadTable(_selectedIndex, 7))) & "max"
				End If
				If _loadTable(_selectedIndex, 6) >= 0 And Strings.Left(Str(_loadTable(_selectedIndex, 6)), 1) <> "-" Then
					sr6 = Str(_loadTable(_selectedIndex, 6))
				Else
					sr6 = Str(Math.Abs(_loadTable(_selectedIndex, 6))) & "max"
				End If
			End If
			' With kuso = 0 the user types the arms; otherwise they come from f(,21) and f(,22)
			' divided by 1000 with no dialog.
			If kuso = 0 Then
				ss = InputBox("Задайте плечо L(м) или (если плечо зависит от a) Мах значение a1, при котором l = 0. Пример: 1Max, т.е. a1=1м и при a<=1 l=0, а при a>1 l=|(a-a1)/2|", "Добавить к Мa от Р", sr7)
			Else
				ss = Str(f(_selectedIndex, 21) / 1000)
			End If
			' Cancel gives an empty string, which leaves every stored arm unchanged.
			If ss = "" Then Exit Sub
			ii = InStr(1, ss, ",", CompareMethod.Text)
			If ii > 0 Then
				ss = Strings.Left(ss, ii - 1) & "." & Strings.Right(ss, Len(ss) - ii)
			End If
			If kuso = 0 Then
				sbuj = InputBox("Задайте плечо L(м) или (если плечо зависит от b) Мах значение b1, при котором l = 0. Пример: 1Max, т.е. b1=1м и при b<=1 l=0, а при b>1 l=|(b-b1)/2|", "Добавить к Мb от Р", sr6)
			Else
				sbuj = Str(f(_selectedIndex, 22) / 1000)
			End If
			If sbuj = "" Then Exit Sub
			ii = InStr(1, sbuj, ",", CompareMethod.Text)
			If ii > 0 Then
				sbuj = Strings.Left(sbuj, ii - 1) & "." & Strings.Right(sbuj, Len(sbuj) - ii)
			End If
			' Marks the threshold form with a minus sign: "1Max" becomes "-1Max" and Val reads -1;
			' only these three spellings are caught, so "mAx" stays positive and Val reads 1.
			If Strings.Right(ss, 3) = "Max" Or Strings.Right(ss, 3) = "max" Or Strings.Right(ss, 3) = "MAX" Then
				ss = "-" & ss
			End If
			If Strings.Right(sbuj, 3) = "Max" Or Strings.Right(sbuj, 3) = "max" Or Strings.Right(sbuj, 3) = "MAX" Then
				sbuj = "-" & sbuj
			End If
			' This branch is the one that also writes the current row's _loadTable columns 6 (b
			' arm) and 7 (a arm).
			If Text1(1).Visible And sname(_selectedIndex) <> Text1(0).Text Then
				_edgeOffsetB = Val(ss)
				_edgeOffsetA = Val(sbuj)
			Else
				_edgeOffsetA = Val(sbuj)
				_edgeOffsetB = Val(ss)
				_loadTable(_selectedIndex, 6) = Val(sbuj)
				_loadTable(_selectedIndex, 7) = Val(ss)
			End If
			' The foundation is recalculated before the mark is checked for other load cases.
			RecalculateFoundation()
			rr_Click(RecalcMenuItem, New System.EventArgs())
			' The copy offer appears only when a neighbouring row has the same sname and kuso = 0;
			' 36 is a Yes/No question box and 6 is its Yes result.
			If (_selectedIndex < kk AndAlso sname(_selectedIndex + 1) = sname(_selectedIndex)) OrElse (_selectedIndex > 1 AndAlso sname(_selectedIndex - 1) = sname(_selectedIndex)) Then
				If kuso = 0 Then
					xx = MsgBox("Применить изменение к остальным загружениям для текущей марки ?", 36, "Дополнительный момент")
					If xx = 6 Then
						For i = 1 To kk
							If sname(i) = sname(_selectedIndex) Then
								_loadTable(i, 6) = Val(sbuj)
								_loadTable(i, 7) = Val(ss)
							End If
						Next 
					End If
				End If
			End If
			' Every row of this mark gets -30000 in f(,13) and f(,14) and -1 in igemp(,1) before
			' pocaz redraws, whether or not the arms were copied.
			For i = 1 To kk
				If sname(i) = sname(_selectedIndex) Then 
					f(i, 13) = -30000
					f(i, 14) = -30000
					igemp(i, 1) = -1
				End If
			Next 
			pocaz()
		End If
	End Sub
	Public Sub m_kl_ish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles KlIshItem.Click
		Dim keySubPath As String
		Dim subKeyCount As Integer
		Dim keyHandle As Microsoft.Win32.RegistryKey
		keySubPath = "HARDWARE\DESCRIPTION\System\CentralProcessor"
		subKeyCount = My.Computer.Registry.LocalMachine.OpenSubKey(keySubPath).SubKeyCount
		' Subkey 0 of the processor key is read later for its ProcessorNameString.
		keyHandle = My.Computer.Registry.LocalMachine.OpenSubKey("HARDWARE\\DESCRIPTION\\SYSTEM\\CentralProcessor\\0") 'ключ

		Dim pr As String
		Dim j As Short
		Dim ss As String
		Dim ns As String
		Dim npk As String
		Dim s11 As String
		Dim i2 As Short
		Dim sr, sr1, sr2, sr3, fff As String
        Dim jj As Short

        Dim ss3 As String = "E"


        Dim networkInfo As NetworkInformation = NetworkInformation.LocalComputer

        ' If IsAdministrator raises an error, label 2 resumes at label 3 and ss3 keeps "E";
        ' otherwise it is "A" or "U".
        On Error GoTo 2
        b_admin = IsAdministrator()
        If b_admin = False Then
            ss3 = "U"
        Else
            ss3 = "A"
        End If
        On Error GoTo 0
3:
        KeyMenuItem.Enabled = False
        Randomize()
        ' Picks a random position in sys3: with length 10 and Rnd 0.35, Int(4.5) gives 4, so jj
        ' becomes 4 and i2 the character code at position 4; an empty sys3 leaves both at 0.
        i2 = Int((Len(sys3) * Rnd()) + 1)
        If Len(sys3) = 0 Then
            i2 = 0
            jj = 0
        End If
        If i2 > Len(sys3) Then
            i2 = Len(sys3)
        End If
        If i2 <> 0 Then
            jj = i2
            i2 = Asc(Mid(sys3, i2, 1))
        End If
        sys9 = sys8
		sr2 = ""
		sr1 = "*"
		sr = "*"
		sr3 = "*"
		' Drive and board data are read only when the program path starts with a drive letter;
		' otherwise sr and sr1 stay "*".
		If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then
			SelectedDrive = _fileSystem.GetDrive(_fileSystem.GetDriveName(Strings.Left(My.Application.Info.DirectoryPath, 2)))
		End If
		If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then
			sr2 = GetMotherBoardID() & GetProcessorID()
		End If
		If Mid(My.Application.Info.DirectoryPath, 2, 1) = ":" Then
			sr1 = sr2
			sr2 = ""
			' Keeps only printable ASCII codes 33 to 126, dropping spaces and control characters,
			' then wraps the result in bars.
			For j = 1 To Len(sr1)
				If Asc(Mid(sr1, j, 1)) >= 33 And Asc(Mid(sr1, j, 1)) <= 126 Then
					sr2 = sr2 & Mid(sr1, j, 1)
				End If
			Next 
			sr1 = "|" & sr2 & "|"
			sr = Str(SelectedDrive.SerialNumber)
		End If
		If Not SelectedDrive Is Nothing Then
			sr3 = Str(SelectedDrive.TotalSize)
		End If
        ' Enables Timer12(1) and pumps messages with DoEvents until _pendingInput is non-empty,
        ' then reads _keyNumber.
        _pendingInput = ""
			Timer12(1).Enabled = True
			While _pendingInput = ""
				System.Windows.Forms.Application.DoEvents()
			End While
		s11 = _keyNumber
		KeyMenuItem.Enabled = True
		ns = ""
		' Each character of the constant is shifted up by its position, the first by 1, the second
		' by 2, and so on.
		For j = 1 To Len("FD_6.20.2")
			ns = ns & Chr(Asc(Mid("FD_6.20.2", j, 1)) + j)
		Next j

		Dim key1 As Object = keyHandle
        vzv.lblValue.Text = key1.GetValue("ProcessorNameString")                ' Получаем полное имя процессора
        key1 = Nothing

		npk = networkInfo.DomainName
		' The network domain name maps to the tag S, Z or Other; each comparison ignores case.
		ss = "Other"
		If LCase(npk) = LCase("CO1Б") Or LCase(npk) = LCase("CO1B") Or LCase(npk) = LCase("CO1Б") Or LCase(npk) = LCase("СО1Б") Or LCase(npk) = LCase("СО1B") Or LCase(npk) = LCase("CO1B") Then
			ss = "S"
		End If
		If LCase(npk) = LCase("СО1а") Or LCase(npk) = LCase("CO1a") Then
			ss = "Z"
		End If
        ' pr holds the same lines as the message box below plus the extra "code:" part made from
        ' ns.
        pr = "Key: FD_6.20.2* " & s11 & "*" & Str(jj) & "*" & Str(i2 + 4566) & "*code:" & ns & vbCrLf & "MB+P: " & sr1 & vbCrLf & "HD(#): " & sr & vbCrLf & "HD(s): " & sr3 & vbCrLf & "HP: " & My.Application.Info.DirectoryPath & vbCrLf & "pr: _" & vzv.lblValue.Text & "_" & vbCrLf & "OS: " & s_os & vbCrLf & "STATUS: " & ss3 & vbCrLf & "NET: " & ss

        jj = MsgBox("Key: FD_6.20.2* " & s11 & "*" & Str(jj) & "*" & Str(i2 + 4566) & vbCrLf & "MB+P: " & sr1 & vbCrLf & "HD(#): " & sr & vbCrLf & "HD(s): " & sr3 & vbCrLf & "HP: " & My.Application.Info.DirectoryPath & vbCrLf & "pr: _" & vzv.lblValue.Text & "_" & vbCrLf & "OS: " & s_os & vbCrLf & "STATUS: " & ss3 & vbCrLf & "NET: " & ss, 64, "Ключ")

        jj = MsgBox("Сохранить параметры ключа в файл на диск ?", 36, "Параметры ключа")


        On Error GoTo 1

        ' 6 is the Yes result of the question box with style 36.
        If jj = 6 Then
            getfileOpen.Title = "Cохранение файла"
            getfileSave.Title = "Cохранение файла"
            getfileOpen.Filter = "Фаилы (*.pkl)|*.pkl"
            getfileSave.Filter = "Фаилы (*.pkl)|*.pkl"
            getfileOpen.FileName = sr & "_" & "FD_6.20.2"
            getfileSave.FileName = sr & "_" & "FD_6.20.2"
            If getfileSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
                getfileOpen.FileName = getfileSave.FileName
                fff = getfileOpen.FileName
                ' The extension test is case-sensitive, so a name ending in ".PKL" still gets
                ' ".pkl" added.
                If Strings.Right(fff, 4) = ".pkl" Then
                Else
                    fff = fff & ".pkl"
                End If
                FileOpen(1, fff, OpenMode.Output)
                WriteLine(1, pr)
                WriteLine(1, vzv.lblValue.Text)
                ' The file holds pr, the processor name, the sum of their lengths, then one line
                ' per character of pr: its code plus the code of a processor-name character,
                ' cycling through the name, so with a 3-character name pr characters 1 to 4 pair
                ' with name characters 1, 2, 3, 1.
                WriteLine(1, (Len(pr) + Len(vzv.lblValue.Text)))	' Длина
                i2 = 1
                For jj = 1 To Len(pr)
                    WriteLine(1, Strings.Format(Asc(Mid(pr, jj, 1)) + Asc(Mid(vzv.lblValue.Text, i2, 1)), "0"))
                    i2 = i2 + 1											' Пишем контрольную сумму
                    If i2 > Len(vzv.lblValue.Text) Then i2 = 1
                Next
                FileClose(1)
            End If
        End If
        On Error GoTo 0
        Exit Sub
1:
        MsgBox("Ошибка записи файла.", 16, "Ошибка записи")
        On Error GoTo 0
        Exit Sub
2:
        Resume 3
    End Sub
    ''' <summary>
    ''' Opens kfmorm for the selected mark, passing its index through kr_publik1, after disabling
    ''' this form; marks of type 11 are sent to the loads window instead.
    ''' </summary>
    Public Sub kpr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles KprMenuItem.Click
		sys9 = sys8
		If _selectedIndex = 0 Then
			MsgBox("Не заданы фундаменты.", vbExclamation, "Сообщение")
		ElseIf CShort(f(_selectedIndex, 37)) = 11 Then 
			MsgBox("Для фундаментов оборудования коэффициенты задаются в окне с нагрузками.", vbExclamation, "Сообщение")
		Else
			Me.Enabled = False
			kr_publik1 = _selectedIndex
			kfmorm.Show()
		End If
	End Sub
	
End Class
