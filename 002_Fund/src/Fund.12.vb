' Handles menu, label and file events of the foundation form: dialogs for a moment conversion
' factor, a maximum utilization factor and the base plate size of the selected mark, help
' messages, loading loads from a file, and building the table_k grid from clipboard data. The
' handlers share the form-level array f, indexed by the selected mark _selectedIndex and a column
' number, and the value-entry handlers set sys9 = sys8 before reading input. Number entry follows
' one pattern: a comma becomes a dot, Val and Format$ normalize the value, and any comma the
' formatting brings back is replaced again. A plate change is followed by chod() and, when a
' footing size must be raised, by a recalculation through Co6_Click. Loaded values are written
' into Text1 and submitted through cmdvvod_Click.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form

#Region "Код автоматически создаваемый в системе проектирования Windows"
#End Region

    ''' <summary>
    ''' Asks for the factor that converts the design moment to the normative one and keeps it as the
    ''' leading number in the caption of ModeMenuItems(3).
    ''' </summary>
    Private Sub kprklkf_Click()
        Dim s As String
        Dim ic As Short

        s = VB.InputBox("Введите значение коэффициента приведения расчетного момента к нормативному (>=1, для проверки условия (4.2) М<Mcrc, подробности смотрите в файле помощи по работе с программой)", "Трещины",,,)

        ' Val reads only "." as a decimal separator, so a comma typed in the local style is turned
        ' into a dot first; e.g. "1,25" becomes "1.25".
        ic = InStr(1, s, ",", CompareMethod.Text)
        sys9 = sys8
        If ic > 0 Then s = VB.Left(s, ic - 1) & "." & VB.Right(s, Len(s) - ic)
        ' Format$ rounds to at most seven decimals and follows the current culture, so it can
        ' bring the comma back; the second replacement undoes that.
        s = Format$(Val(s), "0.0######")
        ic = InStr(1, s, ",", CompareMethod.Text)
        If ic > 0 Then s = VB.Left(s, ic - 1) & "." & VB.Right(s, Len(s) - ic)

        ' A cancelled dialog gives "", which Val turns into 0, so after formatting it fails the
        ' Val(s) < 1 test and the caption stays unchanged.
        If s = "" Or Val(s) < 1 Then Exit Sub
        ModeMenuItems(3).Text = s & " - " & "Коэффициент приведения расчетного момента к нормативному"
        ' Val stops at the first character after the number, so it reads the coefficient back from
        ' the caption just built; "1.5 - ..." gives 1.5 and triggers the warning, while 1.4 does
        ' not.
        If Val(ModeMenuItems(3).Text) > 1.4 Then _
        MsgBox("Внимание! Вы задали очень большой коэффициент! Обычно он имеет значение от 1 до 1.4", vbExclamation, "Коэффициент")


    End Sub
    Public Sub krpo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles KrpoMenuItems.Click
		Dim Index As Short = KrpoMenuItems.GetIndex(eventSender)


        ' Only item 0 of the menu array does anything; it shows Form4.
        If Index = 0 Then Form4.Visible = True : Form4.Show()

	End Sub

    ''' <summary>
    ''' Reads the maximum allowed utilization factor into the shared field ss and shows it in the
    ''' KstMenuItem caption only when it lies above 0 and at most 1.
    ''' </summary>
    Public Sub kst_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles KstMenuItem.Click

        Dim im As Short

        sys9 = sys8
        ss = VB.InputBox("Введите значение коэффициента (<=1). Внимание! При полученном коэффициенте использования более заданного результат программой будет воспринят как неудовлетворительный (более подробнее смотрите помощь).", "Коэффициент использования", "", -1, -1)
        im = InStr(1, ss, ",", CompareMethod.Text)
        If im > 0 Then
            ss = VB.Left(ss, im - 1) & "." & VB.Right(ss, Len(ss) - im)
        End If
        ' "0.0#" keeps at most two decimals: "0,857" becomes "0.857" and then "0.86".
        ss = Format$(Val(ss), "0.0#")
        im = InStr(1, ss, ",", CompareMethod.Text)
        If im > 0 Then
            ss = VB.Left(ss, im - 1) & "." & VB.Right(ss, Len(ss) - im)
        End If
        ' Out-of-range values, including a cancelled dialog that gives 0, leave the previous
        ' caption in place.
        If Val(ss) <= 0 Or Val(ss) > 1 Then
            im = MsgBox("Некорректное значение коэффициента", MsgBoxStyle.Critical, "Коэффициент")
        Else
            KstMenuItem.Text = ss & " - МАХ допустимый коэффициент использования"
        End If
    End Sub

    Private Sub Label11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label11.Click
        ' Label11 sets the P2 flag before handling the click as a P2 click; Label12 calls the same
        ' handler without setting it.
        _p2Enabled = True
        P2_Click(P2Picture, New System.EventArgs())
    End Sub

    Private Sub Label12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label12.Click
        Dim Index As Short = Label12.GetIndex(eventSender)
        P2_Click(P2Picture, New System.EventArgs())
    End Sub


    ''' <summary>
    ''' Asks for the steel base plate size along A and then along B in millimetres, stores them in
    ''' f(_selectedIndex, 23) and f(_selectedIndex, 24), updates the caption, calls chod() and
    ''' enforces the minimum footing sizes.
    ''' </summary>
    Private Sub Label13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label13.Click
        Dim im As Short
        Dim s As String
        Dim ic As Short

        ' An index of 0 or below means no mark is selected, so the click only beeps.
        If _selectedIndex <= 0 Then Beep() : Exit Sub
        sys9 = sys8

100:    s = VB.InputBox("Задайте размер опорной металлической плиты вдоль стороны А, мм", "Размеры плиты", VB.Str(f(_selectedIndex, 23)))
        ' An empty answer ends the method before anything is stored.
        If s = "" Then Exit Sub

        ic = InStr(1, s, ",", CompareMethod.Text)
        If ic > 0 Then
            s = VB.Left(s, ic - 1) & "." & VB.Right(s, Len(s) - ic)
        End If

        ' Both range limits end the method without storing and without asking again; only an
        ' oversize plate loops back to the prompt.
        If Val(s) > 99999 Then
            im = MsgBox("Не много ли ?", MsgBoxStyle.Question, "Размеры плиты")
            Exit Sub
        End If
        If Val(s) < 50 Then
            im = MsgBox("Значение не менее 50 мм.", MsgBoxStyle.Question, "Размеры плиты")
            Exit Sub
        End If
        ' Int drops the fraction, so 120.7 becomes 120.
        ' f(, 19) is the pedestal side along A. A larger plate is not stored, and A is asked
        ' again.
        If Int(Val(s)) > f(_selectedIndex, 19) Then MsgBox("Размер плиты не может превышать размер подколонника!", MsgBoxStyle.Critical, "Размер плиты") : GoTo 100
        ' A stays stored even if the B dialog that follows is cancelled or rejected.
        f(_selectedIndex, 23) = Int(Val(s))


101:    s = VB.InputBox("Задайте размер опорной металлической плиты вдоль стороны В, мм", "Размеры плиты", VB.Str(f(_selectedIndex, 24)))
        If s = "" Then Exit Sub

        ic = InStr(1, s, ",", CompareMethod.Text)
        If ic > 0 Then
            s = VB.Left(s, ic - 1) & "." & VB.Right(s, Len(s) - ic)
        End If

        If Val(s) > 99999 Then
            im = MsgBox("Не много ли ?", MsgBoxStyle.Question, "Размеры плиты")
            Exit Sub
        End If
        If Val(s) < 50 Then
            im = MsgBox("Значение не менее 50 мм.", MsgBoxStyle.Question, "Размеры плиты")
            Exit Sub
        End If
        ' Same check for B against the pedestal side f(, 20); the loop returns only to the B
        ' prompt and keeps the A value already stored.
        If Int(Val(s)) > f(_selectedIndex, 20) Then MsgBox("Размер плиты не может превышать размер подколонника!", MsgBoxStyle.Critical, "Размер плиты") : GoTo 101
        f(_selectedIndex, 24) = Int(Val(s))

        If _selectedIndex <> 0 Then
            Label13.Text = "Пластина :" & Chr(13) & Chr(10) & VB.Str(f(_selectedIndex, 23)) & " x" & VB.Str(f(_selectedIndex, 24))
        Else
            Label13.Text = "Пластина :"
        End If

        ' chod runs with both new plate sizes already written to f.
        chod()


        ' f(, 2) is in metres while f(, 19) and f(, 21) are in millimetres, hence the division;
        ' side 900 and f(, 21) = 150 give 1.05 m, so a stored 1.0 is raised to 1.05.
        If f(_selectedIndex, 2) < f(_selectedIndex, 19) / 1000 + f(_selectedIndex, 21) / 1000 Then
            im = MsgBox("Значение минимального размера по 'А' меньше размера подколонника (с учетом смещения). Принят размер " & Format(f(_selectedIndex, 19) / 1000 + f(_selectedIndex, 21) / 1000, "0.0##") & "м", MsgBoxStyle.Exclamation, "Ввод данных")
            f(_selectedIndex, 2) = f(_selectedIndex, 19) / 1000 + f(_selectedIndex, 21) / 1000
            chod()
            ' After the raise, chod and a simulated RecalcButton press through Co6_Click recompute
            ' the current mark before the user is told.
            Co6_Click(RecalcButton, New System.EventArgs())
            im = MsgBox("Выполнен пересчет текушей марки", MsgBoxStyle.Information, "Ввод данных")
        End If

        ' The B side checks f(, 1) against f(, 20) and f(, 22) the same way; both checks can fire,
        ' giving two recalculations.
        If f(_selectedIndex, 1) < f(_selectedIndex, 20) / 1000 + f(_selectedIndex, 22) / 1000 Then
            im = MsgBox("Значение минимального размера по 'B' меньше размера подколонника (с учетом смещения). Принят размер " & Format(f(_selectedIndex, 20) / 1000 + f(_selectedIndex, 22) / 1000, "0.0##") & "м", MsgBoxStyle.Exclamation, "Ввод данных")
            f(_selectedIndex, 1) = f(_selectedIndex, 20) / 1000 + f(_selectedIndex, 22) / 1000
            chod()
            Co6_Click(RecalcButton, New System.EventArgs())
            im = MsgBox("Выполнен пересчет текушей марки", MsgBoxStyle.Information, "Ввод данных")
        End If

    End Sub

    Private Sub Label13_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label13.MouseLeave
        ' FromOle takes a BGR value, so &HFF0000 is pure blue; leaving Label13 resets Label9,
        ' Label10 and Label13 together.
        Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
        Label10.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
        Label13.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
    End Sub

    Private Sub Label13_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label13.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        ' Hover colour in the same BGR order; it lasts until MouseLeave resets it.
        Label13.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
    End Sub
    Private Sub Label21_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label21.Click
        Dim Index As Short = Label21.GetIndex(eventSender)


        ' Indices 0 and 1 each show their own help text; any other index does nothing.
        If Index = 0 Then MsgBox("К сооружениям с жесткой конструктивной схемой относятся сооружения, конструкции которых специально приспособлены к восприятию усилий от деформаций основания в том числе за счет применения мероприятий, указанных в подразделе 5.9 СП22.13330.2016 (примечание к таблице 5.4 СП22.13330.2016).", MsgBoxStyle.Information, "Справка")

        If Index = 1 Then MsgBox("При наличии подвала заглубление фундамента необходимо задавать от планировочной отметки. Правила задания нагрузки на фундамент от засыпки и дополнительных нагрузок на уступы при наличии подвала смотрите в помощи по работе с программой.", MsgBoxStyle.Information, "Справка")

    End Sub
    ''' <summary>
    ''' Reads loads from a text file in groups of five values, puts each group into Text1(5) to
    ''' Text1(9) and submits it through cmdvvod_Click, repeating until a read fails.
    ''' </summary>
    Private Sub Label22_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label22.Click
        Dim s2 As String
        Dim s1 As Object
        Dim ic As Short
        Dim s As Object
        Dim su As Short
        Dim sfile As String
        Dim c As Short
        Dim i As Short


        ' A visible Text1(1) is the sign of edit mode used here.
        If Text1(1).Visible = False Then i = MsgBox("Загрузка нагрузок возможна только в режиме редактирования данных по марке !", MsgBoxStyle.Information, "Нагрузки") : Exit Sub

        ' inagr is reset before the loop; once cmdvvod_Click has set it to 1, loading stops and
        ' the final InputButtons(1) call is skipped.
        inagr = 0
        If Val(Command11.Text) = 12 Then i = MsgBox("Загрузка нагрузок не доступна для фундаментов оборудования !", MsgBoxStyle.Information, "Нагрузки") : Exit Sub

        ' c holds the MsgBoxResult, 6 for Yes and 7 for No, and affects only the first value of
        ' each group.
        c = MsgBox("Умножать значение вертикальной силы на -1 ?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Нагрузки")
        getfileOpen.Title = "Открытие файла"
        getfileSave.Title = "Открытие файла"
        getfileOpen.Filter = "Все файлы (*.*)|*.*"
        getfileSave.Filter = "Все файлы (*.*)|*.*"
        ' Errors while the dialog is open jump to the end of the method before any file is opened.
        On Error GoTo 987

        If getfileOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        getfileSave.FileName = getfileOpen.FileName
        sys9 = sys8

        On Error GoTo 0

        sfile = getfileOpen.FileName
        If sfile = "" Then Exit Sub
        su = 0
        FileOpen(1, sfile, OpenMode.Input)
        ' From here any error, including reaching the end of the file in Input, jumps to label 33;
        ' this is how the loop ends and the file gets closed.
        On Error GoTo 33

5:      For i = 1 To 5
            ' Input reads one comma- or line-delimited field per call, so the five calls take one
            ' group.
            Input(1, s1)
            s = CStr(s1)
            ic = InStr(1, s, ",", CompareMethod.Text)
            If ic > 0 Then
                s = VB.Left(s, ic - 1) & "." & VB.Right(s, Len(s) - ic)
            End If
            s = Format$(Val(s), "0.0##")
            ic = InStr(1, s, ",", CompareMethod.Text)
            If ic > 0 Then
                s = VB.Left(s, ic - 1) & "." & VB.Right(s, Len(s) - ic)
            End If

            If i <> 1 Then

                ' su makes the sign notice appear only once per load even when many values are
                ' negative.
                If CheckedMenuItem.Checked = False And Val(s) < 0 And su = 0 Then
                    MsgBox("Загружаемые нагрузки (M,T) имеют значения меньше нуля. При отключенной в меню ДОПОЛНИТЕЛЬНО настройке учета разнонаправленности момента и боковой силы приняты в расчет модули значений.", MsgBoxStyle.Information, "Знаки нагрузок")
                    su = 1
                End If

                ' With CheckedMenuItem off, values 2 to 5 keep only their magnitude, so "-3.2"
                ' becomes "3.2"; with it on, the sign is kept.
                If CheckedMenuItem.Checked = False Then s2 = Format$(Math.Abs(Val(s)), "0.0##") Else s2 = Format$(Val(s), "0.0##")

            Else
                ' With Yes, a first value of 12.5 is entered as -12.5; with No it is entered as
                ' read.
                If c = 6 Then
                    s2 = Format$(-1 * Val(s), "0.0##")
                End If
                If c = 7 Then
                    s2 = Format$(Val(s), "0.0##")
                End If

            End If
            ' i runs from 1 to 5, so the group fills Text1(5) through Text1(9).
            Text1(4 + i).Text = s2
        Next
        ' The group is submitted and, unless inagr has become 1, submitted a second time before
        ' the next group is read.
        cmdvvod_Click(InputButtons(0), New System.EventArgs())
        If inagr = 1 Then GoTo 33
        cmdvvod_Click(InputButtons(0), New System.EventArgs())
        GoTo 5
33:
        FileClose(1)

        ' When reading ended with inagr still 0, InputButtons(1) is pressed through cmdvvod_Click
        ' to finish input.
        If inagr = 0 Then cmdvvod_Click(InputButtons(1), New System.EventArgs())
987:
    End Sub
    ''' <summary>
    ''' Builds and shows the table_k grid of nodes taken from the clipboard, offering for each node
    ''' a prototype mark, a load scenario and a scheme scenario, and fills the node and point lists.
    ''' </summary>
    Private Sub load_table_k()
        Dim s As String
        Dim s1 As String
        Dim g As Short
        Dim i As Short
        Dim ia, ib, ic, i1, i2, i3, it As Short
        Dim id As Integer
        Dim k As Short
        Dim im As Short
        Dim su As String

        Dim dgw As New DataGridViewComboBoxColumn
        Dim dov As New DataGridViewComboBoxColumn
        Dim dfw As New DataGridViewComboBoxColumn


        Dim ddw1 As New DataGridViewTextBoxColumn
        Dim ddw2 As New DataGridViewTextBoxColumn
        Dim ddw3 As New DataGridViewTextBoxColumn
        Dim ddw4 As New DataGridViewTextBoxColumn
        Dim ddw5 As New DataGridViewTextBoxColumn
        Dim ddw7 As New DataGridViewTextBoxColumn


        ' The form takes the primary screen working area; the form and grid heights subtract
        ' GroupBox2 to leave room for it.
        table_k.Width = Screen.PrimaryScreen.WorkingArea.Width
        table_k.Height = Screen.PrimaryScreen.WorkingArea.Height - table_k.GroupBox2.Height - 10
        table_k.Location = New System.Drawing.Point(0, 0)

        table_k.GroupBox1.Width = table_k.Width - 35
        table_k.GroupBox1.Height = table_k.Height - 60

        table_k.NodeGrid.Location = New System.Drawing.Point(12, 20)
        table_k.NodeGrid.Width = table_k.Width - 60
        table_k.NodeGrid.Height = table_k.Height - 90 - table_k.GroupBox2.Height - 25

        table_k.Text = "Нагрузки из комбинатора"

        ' Later code addresses columns by index in the order added here: 0 node, 1 X, 2 Y, 3
        ' prototype, 4 mark by name, 5 mark by coordinates, 6 load scenario, 7 scheme scenario, 8
        ' result.
        table_k.NodeGrid.ColumnCount = 0

        ddw1.HeaderText = "Номер узла"
        ddw1.ReadOnly = True
        table_k.NodeGrid.Columns.Add(CType(ddw1, DataGridViewColumn))

        ddw2.HeaderText = "Кордината Х"
        ddw2.ReadOnly = True
        table_k.NodeGrid.Columns.Add(CType(ddw2, DataGridViewColumn))


        ddw3.HeaderText = "Координата Y"
        ddw3.ReadOnly = True
        table_k.NodeGrid.Columns.Add(CType(ddw3, DataGridViewColumn))

        dgw.HeaderText = "Марка прототип"
        dgw.MaxDropDownItems = 20
        dgw.Sorted = True
        dgw.ReadOnly = False
        table_k.NodeGrid.Columns.Add(CType(dgw, DataGridViewColumn))

        'заполнение массива прототипов

        For i = 1 To kk
            ' A name is skipped only when it equals the one just before it, so repeats that are
            ' not adjacent are added again; marks with f(i, 37) = 11 are left out.
            If i = 1 Then s = sname(i)
            If i > 1 Then
                If s = sname(i) Then GoTo 1
                s = sname(i)
            End If

            If f(i, 37) <> 11 Then dgw.Items.Add(s)
1:      Next


        ddw4.HeaderText = "Марка по названию узла"
        ddw4.ReadOnly = True
        table_k.NodeGrid.Columns.Add(CType(ddw4, DataGridViewColumn))


        ddw5.HeaderText = "Марка по схеме по координатам"
        ddw5.ReadOnly = True
        table_k.NodeGrid.Columns.Add(CType(ddw5, DataGridViewColumn))


        dov.HeaderText = "Сценарий по нагрузкам"
        dov.ReadOnly = False
        dov.Sorted = False
        dov.Items.Add("[1] Создать марку из прототипа")
        dov.Items.Add("[2] Добавить нагрузки в марку по названию")
        dov.Items.Add("[3] Добавить нагрузки в марку по схеме")
        dov.Items.Add("[4] Заменить нагрузки в марке по названию")
        dov.Items.Add("[5] Заменить нагрузки в марке по схеме")
        dov.Items.Add("[6] Нечего не делать с нагрузками")
        table_k.NodeGrid.Columns.Add(CType(dov, DataGridViewColumn))

        dfw.HeaderText = "Сценарий по схеме"
        dfw.ReadOnly = False
        dfw.Sorted = False
        dfw.Items.Add("[1] Разместить марку на схеме, если ее нет на схеме")
        dfw.Items.Add("[2] Не размещать марку на схеме")
        table_k.NodeGrid.Columns.Add(CType(dfw, DataGridViewColumn))


        ddw7.HeaderText = "Результат"
        ddw7.ReadOnly = True
        table_k.NodeGrid.Columns.Add(CType(ddw7, DataGridViewColumn))


        'заполняем первую колонку

        table_k.NodeGrid.RowCount = 0
        ' The clipboard text is parsed as records that each start with "&"; each record adds one
        ' row with its name in column 0.
        s = My.Computer.Clipboard.GetText
        s1 = ""
        ic = 0
100:    i = InStr(1, s, "&")
        If i > 0 Then
            g = InStr(i, s, "ZENMETRO")
            If g > 0 Then
                ' This takes the text between "&" and the character before "ZENMETRO". For "&N12
                ' ZENMETRO", i = 1 and g = 6, so the name is "N12".
                s1 = Mid$(s, i + 1, g - i - 2)
                ' Dropping i + 5 characters always passes this "&", so the next InStr finds the
                ' following record.
                s = Microsoft.VisualBasic.Right(s, Len(s) - i - 5)
            End If
            If g = 0 Then
                ' The last record has no "ZENMETRO" and takes all but the final character after "&".
                ' With no "&" at all, the grid gets no rows.
                s1 = Mid$(s, i + 1, Len(s) - i - 1)
            End If
            table_k.NodeGrid.Rows.Add()
            table_k.NodeGrid.Item(0, ic).Value = s1
            ic = ic + 1

            If g > 0 Then GoTo 100
        End If

        table_k.NodeGrid.EditMode = DataGridViewEditMode.EditOnKeystroke

        ' For each row, the prototype list is searched for a mark to put in column 4.
        For i1 = 0 To table_k.NodeGrid.Rows.Count - 1

            For ib = 0 To dgw.Items.Count - 1

                ' With RadioButton3 checked, a prototype matches when it contains the node name,
                ' so node "12" matches "F12"; otherwise the names must be equal.
                If table_k.RadioButton3.Checked = True Then

                    If InStr(dgw.Items.Item(ib).ToString, table_k.NodeGrid.Item(0, i1).Value.ToString) > 0 Then

                        table_k.NodeGrid.Item(4, i1).Value = dgw.Items.Item(ib).ToString

                        table_k.NodeGrid.Item(4, i1).Style.BackColor = Drawing.Color.White
                        GoTo 120

                    End If
                Else
                    If dgw.Items.Item(ib).ToString = table_k.NodeGrid.Item(0, i1).Value.ToString Then

                        table_k.NodeGrid.Item(4, i1).Value = dgw.Items.Item(ib).ToString

                        table_k.NodeGrid.Item(4, i1).Style.BackColor = Drawing.Color.White
                        GoTo 120

                    End If
                End If
            Next ib
            ' GoTo 120 leaves the inner loop with ib below Count, so ib equals Count only when
            ' nothing matched; column 4 then gets a highlighted "-".
            If ib = dgw.Items.Count Then

                table_k.NodeGrid.Item(4, i1).Value = "-"

                table_k.NodeGrid.Item(4, i1).Style.BackColor = Drawing.Color.LemonChiffon
            End If

120:    Next i1

        ' Each node name also goes into NodeComboBox, and columns 1, 2 and 5 start as a
        ' highlighted "-".
        For i1 = 0 To table_k.NodeGrid.Rows.Count - 1
            table_k.NodeComboBox.Items.Add(table_k.NodeGrid.Item(0, i1).Value.ToString)

            table_k.NodeGrid.Item(1, i1).Style.BackColor = Drawing.Color.LemonChiffon
            table_k.NodeGrid.Item(2, i1).Style.BackColor = Drawing.Color.LemonChiffon
            table_k.NodeGrid.Item(5, i1).Style.BackColor = Drawing.Color.LemonChiffon
            table_k.NodeGrid.Item(1, i1).Value = "-"
            table_k.NodeGrid.Item(2, i1).Value = "-"
            table_k.NodeGrid.Item(5, i1).Value = "-"
        Next i1


        ' Reading a cell's Text requires moving Row and Col, so the current row of sh_bt.MS1 is
        ' saved and restored afterwards (Col stays at 0); rows 1 to Rows - 2 of column 0 are
        ' listed.
        i = sh_bt.MS1.Row
        For i1 = 1 To sh_bt.MS1.Rows - 2
            sh_bt.MS1.Col = 0
            sh_bt.MS1.Row = i1

            table_k.PointComboBox.Items.Add(sh_bt.MS1.Text)
        Next i1
        If i >= 0 Then sh_bt.MS1.Row = i

        table_k.Button3.Enabled = True

        table_k.Show()
        table_k.Activate()

        ' The unit radio buttons follow Label34(1): the text "т, тм" selects tonnes, and anything
        ' else selects kilonewtons.
        If Label34(1).Text = "т, тм" Then
            table_k.TonnesRadio.Checked = True
            table_k.KilonewtonRadio.Checked = False
        Else
            table_k.KilonewtonRadio.Checked = True
            table_k.TonnesRadio.Checked = False

        End If

    End Sub

End Class
