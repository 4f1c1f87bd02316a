' Edits two grids on this form by double-click or Enter: a soil-layer table shown either as
' DetailGrid1 or as BackupGrid, and BoreholeGrid, which lists borehole names and elevations. Each
' edit prompts for a value, checks it against reserved characters, duplicates or neighbouring
' elevations, and turns decimal commas into dots before writing it back. After a layer edit the
' two layer grids are copied into each other and the view is put back, while a borehole edit also
' renames matching entries in skv and in the grids of WellsForm. Choosing a borehole rebuilds
' DetailGrid4 from the foundation arrays through fundu, and ms_color_ms3 and ms_color_ms5 repaint
' the row striping after changes.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class skvaj
	Inherits System.Windows.Forms.Form
    Public WithEvents BoreholeLayerGrid As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents Label13 As System.Windows.Forms.Label
	''' <summary>
	''' Whether Frame8 is visible decides if naming a layer first runs Label13_Click.
	''' </summary>
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' fundu clears and refills DetailGrid4 for the chosen borehole and resets the caption of
    ''' Frame6.
    ''' </summary>
    Public WithEvents DetailGrid4 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Works on whichever layer grid is visible, but picks the editor from the column of
    ''' DetailGrid1. Column 8 is a yes/no choice, 15 a chain of yes/no questions, 13 a colour
    ''' dialog, and the rest input boxes. Accepted text is normalised and written to the visible
    ''' grid, and the other grid is then updated with ms1_ms6 or ms6_ms1.
    ''' </summary>
    Private Sub MS1_dblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DetailGrid1.DblClick
        Dim ch As String
        Dim a As Short
        Dim b As String
        Dim ch1 As String
        Dim ogv As Short
        Dim nachrow As Short
        Dim col As Short
        Dim row As Short
        Dim cool As Short

        ims1row = DetailGrid1.Row

        ' Every column except the colour column 13 sets b_contr_skvaj.
        If DetailGrid1.Col <> 13 Then b_contr_skvaj = True
        ' The visible grid is hidden while ms_color repaints it, and its top row is kept so the
        ' scroll position can be restored at the end. cool records which grid was shown: 1 for
        ' DetailGrid1, 6 for BackupGrid.
        If DetailGrid1.Visible = True Then
            DetailGrid1.Visible = False
            ms_color()
            DetailGrid1.Visible = True
            ims1row = DetailGrid1.Row
            row = DetailGrid1.TopRow
            cool = 1
        Else
            BackupGrid.Visible = False
            ms_color()
            BackupGrid.Visible = True
            ims1row = BackupGrid.Row
            row = BackupGrid.TopRow
            cool = 6
        End If

        If DetailGrid1.Col = 0 Then
            MsgBox("Слои нумеруются автоматически. ", 64, "Грунтовые слои")
        ElseIf DetailGrid1.Col = 9 Then
            MsgBox("Выберите из списка ниже тип грунта. ", 64, "Грунтовые слои")
        Else
            If DetailGrid1.Col = 8 Then
                ' Style 36 is Yes/No with a question icon, and 6 is the Yes result, so any other
                ' answer stores "Нет".
                ogv = MsgBox("Грунт просадочный ?", 36, "Просадка")
                DetailGrid1.Row = ims1row
                DetailGrid1.Col = 8
                If ogv = 6 Then
                    DetailGrid1.Text = "Да"
                Else
                    DetailGrid1.Text = "Нет"
                End If
                ris()
                ms1_ms6()
            Else
                ' Asks about four weathering grades in order, and the first Yes writes that grade.
                ' If all four are No, a warning is shown and the cell is not changed. Every path
                ' leaves before the row and top-row restore at the end of the method.
                If DetailGrid1.Col = 15 Then
                    ogv = MsgBox("Скальный грунт невыветрелый ?", 36, "Тип скалы")
                    If ogv = 6 Then
                        DetailGrid1.Text = "невыветрелый"
                        ms1_ms6()
                        Exit Sub
                    End If
                    ogv = MsgBox("Скальный грунт слабовыветрелый ?", 36, "Тип скалы")
                    If ogv = 6 Then
                        DetailGrid1.Text = "слабовыветрелый"
                        ms1_ms6()
                        Exit Sub
                    End If
                    ogv = MsgBox("Скальный грунт выветрелый ?", 36, "Тип скалы")
                    If ogv = 6 Then
                        DetailGrid1.Text = "выветрелый"
                        ms1_ms6()
                        Exit Sub
                    End If
                    ogv = MsgBox("Скальный грунт сильновыветрелый ?", 36, "Тип скалы")
                    If ogv = 6 Then
                        DetailGrid1.Text = "сильновыветрелый"
                        ms1_ms6()
                        Exit Sub
                    End If
                    MsgBox("Ничего не выбрано ", 48, "Тип скалы")
                    ms1_ms6()
                    Exit Sub
                End If
                If DetailGrid1.Col = 13 Then
                    nachrow = DetailGrid1.Row
                    If Cdia1Color.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        DetailGrid1.Row = nachrow
                        DetailGrid1.Col = 13
                        DetailGrid1.CellBackColor = Cdia1Color.Color
                    End If
                    ms1_ms6()
                Else
                    ' i_act stays True only while the prompt for a value is open, and each exit
                    ' below clears it.
                    i_act = True

                    If DetailGrid1.Col = 1 Then
                        b = InputBox("Задайте наименование грунтового слоя:", "Грунтовые слои", DetailGrid1.Text)
                        ' "~" and "?" are refused in layer names.
                        If InStr(1, b, "~") >= 1 Then
                            MsgBox("Символ ~ недопустим.", MsgBoxStyle.Critical, "Грунтовые слои")
                            i_act = False
                            Exit Sub
                        End If
                        If InStr(1, b, "?") >= 1 Then
                            MsgBox("Символ ? недопустим.", MsgBoxStyle.Critical, "Грунтовые слои")
                            i_act = False
                            Exit Sub
                        End If
                        If Frame8.Visible = True Then Label13_Click(Label13, New System.EventArgs())

                        nachrow = DetailGrid1.Row

                        ' Rows 1 to Rows-2 are compared, so the blank entry row at the bottom is
                        ' never counted as a duplicate.
                        For a = 1 To DetailGrid1.Rows - 2
                            DetailGrid1.Row = a
                            If b = DetailGrid1.Text Then
                                MsgBox("Такое имя слоя уже существует.", MsgBoxStyle.Critical, "Грунтовые слои")
                                i_act = False
                                Exit Sub
                            End If
                        Next a

                        ' The scan moved the cursor, so it is put back on the edited row before
                        ' the value is written.
                        DetailGrid1.Row = nachrow
                    End If
                    If DetailGrid1.Col = 2 Then
                        ' The prompt wording depends on b_so1b, and in both cases zero means no
                        ' limit.
                        If b_so1b = False Then
                            b = InputBox("Задайте ограничение по МАХ допустимому значению Rгр. Нулевое значение - без ограничений. Отрицательное значение (любое) по расчету с учетом требований СП22.13330.2016 п.6.6.13 для отвалов.", "Грунтовые слои")
                        End If
                        If b_so1b = True Then
                            b = InputBox("Задайте ограничение по МАХ допустимому значению Rгр для текщего типа грунта. Нулевое значение - без ограничений (по расчету).", "Грунтовые слои")
                        End If
                    End If

                    If DetailGrid1.Col = 3 Then
                        b = InputBox("Задайте значение модуля общей деформации E:", "Грунтовые слои")
                        ' ch holds the reload modulus Ee and is used only for column 3, where an
                        ' empty or zero answer makes it five times E.
                        ch = InputBox("Задайте значение модуля общей деформации Ee по ветви вторичного загружения, при нулевом значении программа принимает значение Ee=E*5, что допускается только для сооружений II и III уровня ответсвенности.", "Грунтовые слои")
                    End If

                    If DetailGrid1.Col = 4 Then
                        b = InputBox("Задайте значение объемного веса грунтового слоя (с учетом взвешивающего действия воды при наличии грунтовых вод):", "Грунтовые слои")
                    End If


                    If DetailGrid1.Col = 5 Then
                        b = InputBox("Задайте значение угла внутреннего трения грунтового слоя,градусы:", "Грунтовые слои")
                    End If

                    If DetailGrid1.Col = 6 Then
                        b = InputBox("Задайте значение удельного сцепления грунтового слоя:", "Грунтовые слои")
                    End If

                    If DetailGrid1.Col = 7 Then
                        b = InputBox("Задайте значение коэффициента Паусона:", "Грунтовые слои")
                    End If

                    If DetailGrid1.Col = 10 Then
                        b = InputBox("Задайте расчетное значение объемного веса грунтового слоя (с учетом взвешивающего действия воды при наличии грунтовых вод):", "Грунтовые слои")
                    End If


                    If DetailGrid1.Col = 11 Then
                        b = InputBox("Задайте расчетное значение угла внутреннего трения грунтового слоя,градусы:", "Грунтовые слои")
                    End If

                    If DetailGrid1.Col = 12 Then
                        b = InputBox("Задайте расчетное значение удельного сцепления грунтового слоя:", "Грунтовые слои")
                    End If

                    If DetailGrid1.Col = 14 Then
                        b = InputBox("Задайте нормативное значение предела прочности на одноосное сжатие грунта в водонасыщенном состоянии:" & Chr(13) & Chr(10) & "Значение Rc,n следует задавать только для 8 типа грунта.", "Грунтовые слои")
                    End If

                    If DetailGrid1.Col = 16 Then
                        ' Columns 16 and 18 hold slash-separated lists, so the input box is
                        ' prefilled with the current cell from whichever grid is visible.
                        If DetailGrid1.Visible = True Then
                            ch1 = DetailGrid1.Text
                        Else
                            ch1 = BackupGrid.Text
                        End If
                        b = InputBox("Задайте последовательность относительных значений Esw для указанных значений psw, например, 0/ 0.032/ 0.04. Допускается задавать одно значение.",
                        "Набухающие грунты", ch1)
                    End If

                    If DetailGrid1.Col = 17 Then
                        b = InputBox("Задайте значение относительного линейной усадки грунта Esh:", "Набухающие грунты")
                    End If

                    If DetailGrid1.Col = 18 Then
                        If DetailGrid1.Visible = True Then
                            ch1 = DetailGrid1.Text
                        Else
                            ch1 = BackupGrid.Text
                        End If
                        b = InputBox("Задайте значение давления набухания грунта psw и далее более низкие значения давлений, для которых будут заданы значения Esw, например 20/ 10/ 0, где 20 значение psw.",
                        "Набухающие грунты", ch1)
                    End If

                    If DetailGrid1.Col = 19 Then
                        b = InputBox("Задайте значение показателя текучести (только для 5..7,10...14 типов грунта):", "Грунтовые слои")
                    End If

                    i_act = False
                    ' Cancel, empty input, or a column without a prompt leaves b empty, and the
                    ' edit ends here with the grid unchanged.
                    If b = "" Then Exit Sub
                    ' Layer names from column 1 are stored exactly as typed.
                    If DetailGrid1.Col = 1 Then
                    Else
                        ' Commas become dots so that Val, which reads only a dot as the decimal
                        ' point, parses the input. Format may emit the locale's comma again, so
                        ' the replace is repeated afterwards.
                        ch1 = Replace(b, ",", ".")
                        b = ch1
                        ' A single value in column 16 keeps up to four decimals. Slash lists in
                        ' columns 16 or 18 are kept as typed, and everything else keeps up to
                        ' three, so "18" becomes "18.0" and "0,35" becomes "0.35".
                        If DetailGrid1.Col = 16 And InStr(b, "/") <= 0 Then
                            b = Format(Val(b), "0.0###")
                        ElseIf DetailGrid1.Col = 16 And InStr(b, "/") > 0 Then
                        ElseIf DetailGrid1.Col = 18 And InStr(b, "/") > 0 Then
                        Else
                            b = Format(Val(b), "0.0##")
                        End If
                        ch1 = Replace(b, ",", ".")
                        b = ch1
                    End If

                    If DetailGrid1.Visible = True Then
                        DetailGrid1.Text = b
                        ' Column 3 stores "E / Ee". For example, E "20" with Ee left blank gives
                        ' "20.0 / 100".
                        If DetailGrid1.Col = 3 And Val(ch) = 0 Then
                            DetailGrid1.Text = b & " / " & VB6.Format(Val(b) * 5, "0")
                        End If
                        If DetailGrid1.Col = 3 And Val(ch) > 0 Then
                            DetailGrid1.Text = b & " / " & ch
                        End If
                        col = DetailGrid1.Col
                        ' Column 0 is renumbered with Str, which puts a space before positive
                        ' numbers, so row 3 reads " 3".
                        DetailGrid1.Col = 0
                        DetailGrid1.Text = Str(DetailGrid1.Row)

                        DetailGrid1.Col = col
                        ' Filling the blank bottom row appends a new blank row, so one empty row
                        ' is always available for entry.
                        If DetailGrid1.Row = DetailGrid1.Rows - 1 Then DetailGrid1.Rows = DetailGrid1.Rows + 1
                        DetailGrid1.Visible = False
                        ms_color()
                        DetailGrid1.Visible = True
                        ms1_ms6()
                    Else
                        BackupGrid.Text = b
                        If BackupGrid.Col = 3 And Val(ch) = 0 Then
                            BackupGrid.Text = b & " / " & VB6.Format(Val(b) * 5, "0")
                        End If
                        If BackupGrid.Col = 3 And Val(ch) > 0 Then
                            BackupGrid.Text = b & " / " & ch
                        End If
                        col = BackupGrid.Col
                        BackupGrid.Col = 0
                        BackupGrid.Text = Str(BackupGrid.Row)

                        BackupGrid.Col = col
                        If BackupGrid.Row = BackupGrid.Rows - 1 Then BackupGrid.Rows = BackupGrid.Rows + 1
                        BackupGrid.Visible = False
                        ms_color()
                        BackupGrid.Visible = True
                        ms6_ms1()
                    End If
                    ' Text4 is reset to "0" after every accepted value, whichever grid was edited.
                    Text4.Text = "0"
                    ris()
                End If
            End If

            ' Both layer grids get the same cursor row and top row so they stay aligned, and then
            ' the grid that was visible is shown again.
            DetailGrid1.Row = ims1row
            DetailGrid1.TopRow = row
            BackupGrid.Row = ims1row
            BackupGrid.TopRow = row

            If cool = 1 Then DetailGrid1.Visible = True
            If cool = 6 Then BackupGrid.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Lists, for the borehole named in column 0 of the current BoreholeGrid row, every foundation
    ''' i in 1 to kk whose skv(i) matches and whose f(i, 36) is zero. It shows the name and the
    ''' values f(i,3), f(i,16)/f(i,82) and f(i,38), each with up to three decimals and a dot as
    ''' separator.
    ''' </summary>
    Private Sub fundu()

        Dim pol As String
        Dim tochka As Short
        Dim i, row, col As Short

        row = DetailGrid4.Row
        col = DetailGrid4.Col

        ' Cutting DetailGrid4 back to its header row discards the previous list before rebuilding.
        DetailGrid4.Rows = 1
        Frame6.Text = "Фундаменты"
        ' The bottom row of BoreholeGrid is the blank entry row, so the list stays empty. On this
        ' path the saved row and column are not restored and ms_color is not called.
        If BoreholeGrid.Row = BoreholeGrid.Rows - 1 Then Exit Sub
        BoreholeGrid.Col = 0
        For i = 1 To kk

            If skv(i) = BoreholeGrid.Text And f(i, 36) = 0 Then

                If i > 1 Then
                    ' Only an entry whose name repeats the one just before it is skipped, so names
                    ' A, A, B, A give the rows A, B, A.
                    If sname(i) = sname(i - 1) Then GoTo peresh
                End If
                DetailGrid4.Rows = DetailGrid4.Rows + 1
                DetailGrid4.Row = DetailGrid4.Rows - 1
                DetailGrid4.Col = 0
                DetailGrid4.Text = sname(i)

                DetailGrid4.Col = 1
                pol = VB6.Format(f(i, 3), "0.0##")
                ' Format can write a locale comma, so the first comma is swapped for a dot, and
                ' 1,5 shows as "1.5".
                tochka = InStr(1, pol, ",", CompareMethod.Text)
                If tochka > 0 Then pol = Strings.Left(pol, tochka - 1) & "." & Strings.Right(pol, Len(pol) - tochka)
                DetailGrid4.Text = pol
                DetailGrid4.Col = 2
                pol = VB6.Format(f(i, 16), "0.0##")
                tochka = InStr(1, pol, ",", CompareMethod.Text)
                If tochka > 0 Then pol = Strings.Left(pol, tochka - 1) & "." & Strings.Right(pol, Len(pol) - tochka)
                DetailGrid4.Text = pol
                ' Column 2 shows f(i,16) and f(i,82) joined by "/".
                pol = VB6.Format(f(i, 82), "0.0##")
                tochka = InStr(1, pol, ",", CompareMethod.Text)
                If tochka > 0 Then pol = Strings.Left(pol, tochka - 1) & "." & Strings.Right(pol, Len(pol) - tochka)
                DetailGrid4.Text = DetailGrid4.Text & "/" & pol

                DetailGrid4.Col = 3
                pol = VB6.Format(f(i, 38), "0.0##")
                tochka = InStr(1, pol, ",", CompareMethod.Text)
                If tochka > 0 Then pol = Strings.Left(pol, tochka - 1) & "." & Strings.Right(pol, Len(pol) - tochka)
                DetailGrid4.Text = pol

            End If
peresh:
        Next i

        ' The previous cursor row is restored only if the new list is long enough, otherwise the
        ' cursor stays where the rebuild left it.
        If DetailGrid4.Rows >= row + 1 Then DetailGrid4.Row = row
        DetailGrid4.Col = col

        ' ims4row follows the final cursor row.
        ims4row = DetailGrid4.Row
        ms_color()

    End Sub
    ''' <summary>
    ''' Enter, which has key code 13, opens the same editor as a double-click.
    ''' </summary>
    Private Sub ms1_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles DetailGrid1.KeyPressEvent
        Dim keycode As Short = eventArgs.keyAscii
        If keycode = System.Windows.Forms.Keys.Return Then
            MS1_dblClick(DetailGrid1, New System.EventArgs())
        End If
    End Sub
    ''' <summary>
    ''' Enter on BoreholeSummaryGrid does the same as double-clicking it.
    ''' </summary>
    Private Sub MS2_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles BoreholeSummaryGrid.KeyPressEvent
        Dim keycode As Short = eventArgs.keyAscii
        If keycode = System.Windows.Forms.Keys.Return Then
            MS2_DblClick(BoreholeSummaryGrid, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Selecting a borehole highlights its row, rebuilds the foundation list for it and calls
    ''' ris().
    ''' </summary>
    Private Sub MS3_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BoreholeGrid.ClickEvent
        Dim row, col As Short
        ims3row = BoreholeGrid.Row
        ms_color_ms3()
        row = BoreholeGrid.Row
        col = BoreholeGrid.Col
        BoreholeGrid.Col = 0
        fundu()
        ' fundu leaves BoreholeGrid on column 0, so the clicked cell is selected again here.
        BoreholeGrid.Row = row
        BoreholeGrid.Col = col
        ris()
        BoreholeGrid.Focus()

    End Sub
    ''' <summary>
    ''' Edits one BoreholeGrid cell. Column 0 is the name, 1 the wellhead elevation, 2 the
    ''' groundwater level and 3 the aquitard elevation. Elevations are checked against the
    ''' neighbouring column, normalised and stored. A name edit adds a row or renames every
    ''' reference to the old name, then refreshes colours and the foundation list.
    ''' </summary>
    Private Sub MS3_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BoreholeGrid.DblClick
        Dim j12 As Short
        Dim i, tochka As Short
        Dim otmetka As String
        Dim j14, row, col As Short
        Dim ch, kum As String

        ims3row = BoreholeGrid.Row

        BoreholeGrid.Visible = False
        ms_color_ms3()
        BoreholeGrid.Visible = True
        row = BoreholeGrid.Row
        col = BoreholeGrid.Col
        b_contr_skvaj = True
        ' 1002 rows is the header, 1000 boreholes and the blank row. Filling the bottom row would
        ' append one more, so that edit is refused.
        If BoreholeGrid.Rows >= 1002 And BoreholeGrid.Row = BoreholeGrid.Rows - 1 Then
            MsgBox("Общее количество скважин не более 1000 шт.", 48, "Скважины")
            Exit Sub
        End If
        i_act = True

        If BoreholeGrid.Col = 0 Then
            ' The name is asked for again until it contains none of * ~ / | \. Cancel returns "",
            ' which passes this check and ends the edit at the empty check below.
            Do
                otmetka = InputBox("Задайте номер или имя скважины :", "Скважина")

                If InStr(1, otmetka, "*") > 0 Then
                    MsgBox("Символ * зарезервирован программой. Перезадайте имя (номер) скважины.", MsgBoxStyle.Information, "Скважина")
                ElseIf InStr(1, otmetka, "~") > 0 Then
                    MsgBox("Символ ~ зарезервирован программой. Перезадайте имя (номер) скважины.", MsgBoxStyle.Information, "Скважина")
                ElseIf InStr(1, otmetka, "/") > 0 Then
                    MsgBox("Символ / зарезервирован программой. Перезадайте имя (номер) скважины.", MsgBoxStyle.Information, "Скважина")
                ElseIf InStr(1, otmetka, "|") > 0 Then
                    MsgBox("Символ | зарезервирован программой. Перезадайте имя (номер) скважины.", MsgBoxStyle.Information, "Скважина")
                ElseIf InStr(1, otmetka, "\") > 0 Then
                    MsgBox("Символ \ зарезервирован программой. Перезадайте имя (номер) скважины.", MsgBoxStyle.Information, "Скважина")
                Else
                    Exit Do
                End If
            Loop
        End If
        If BoreholeGrid.Col = 1 Then
            ' The cursor briefly moves to column 2 to read the groundwater level, and an empty
            ' cell reads as 0 through Val. A wellhead lower than that level is refused.
            otmetka = InputBox("Задайте абсолютную отметку устья скважины:", "Скважина")
            BoreholeGrid.Col = 2
            If otmetka <> "" AndAlso Val(BoreholeGrid.Text) > Val(Replace(otmetka, ",", ".")) Then
                MsgBox("Отметка УГВ не должна превышать отметку устья скважины.", 16, "Скважины")
                i_act = False
                Exit Sub
            End If
            BoreholeGrid.Col = 1
        End If

        If BoreholeGrid.Col = 2 Then
            ' The groundwater level may equal the wellhead in column 1 but may not be above it.
            otmetka = InputBox("Задайте абсолютную отметку уровня УГВ:", "Скважина")
            BoreholeGrid.Col = 1
            If otmetka <> "" AndAlso Val(BoreholeGrid.Text) < Val(Replace(otmetka, ",", ".")) Then
                MsgBox("Отметка УГВ не должна превышать отметку устья скважины.", 16, "Скважины")
                i_act = False
                Exit Sub
            End If
            BoreholeGrid.Col = 2
        End If

        If BoreholeGrid.Col = 3 Then
            ' The aquitard must be strictly below the groundwater level, so an equal value is
            ' refused too.
            otmetka = InputBox("Задайте абсолютную отметку водоупорного слоя:", "Скважина")
            BoreholeGrid.Col = 2
            If otmetka <> "" AndAlso Val(BoreholeGrid.Text) <= Val(Replace(otmetka, ",", ".")) Then
                MsgBox("Отметка водоупора должна быть ниже отметки УГВ.", 16, "Скважины")
                i_act = False
                Exit Sub
            End If
            BoreholeGrid.Col = 3
        End If
        i_act = False

        ' Cancel or empty input, or any column past 3, ends the edit with the cell unchanged.
        If otmetka = "" Then Exit Sub
        If BoreholeGrid.Col = 0 Then
        Else
            ' Only the first comma is swapped before Val, and again after Format, so "152,3" is
            ' stored as "152.3" and "5" as "5.0".
            kum = otmetka
            tochka = InStr(1, kum, ",", CompareMethod.Text)
            If tochka > 0 Then
                kum = Strings.Left(kum, tochka - 1) & "." & Strings.Right(kum, Len(kum) - tochka)
                otmetka = kum
            End If
            otmetka = VB6.Format(Val(otmetka), "0.0##")
            kum = otmetka
            tochka = InStr(1, kum, ",", CompareMethod.Text)
            If tochka > 0 Then
                kum = Strings.Left(kum, tochka - 1) & "." & Strings.Right(kum, Len(kum) - tochka)
                otmetka = kum
            End If

            BoreholeGrid.Text = otmetka
            ' Elevation edits stop here, without recolouring or rebuilding the foundation list.
            Exit Sub
        End If
        ' Every row, including the blank bottom row and the edited row, is compared with the new
        ' name, and the cursor is put back before leaving.
        For j14 = 1 To BoreholeGrid.Rows - 1
            BoreholeGrid.Row = j14
            If otmetka = BoreholeGrid.Text Then
                MsgBox("Скважина с таким номером (именем) уже есть.", 16, "Скважины")
                BoreholeGrid.Row = row
                BoreholeGrid.Col = col
                Exit Sub
            End If

        Next j14
        BoreholeGrid.Row = row
        BoreholeGrid.Col = col
            ' ch keeps the old name so that references to it can be renamed below.
            ch = BoreholeGrid.Text
            BoreholeGrid.Text = otmetka
            ' Naming the blank bottom row adds a borehole: BoreholeGrid and os.ms1 each gain a
            ' row, and lskv and nskv at (row, 1) start at zero.
            If BoreholeGrid.Row = BoreholeGrid.Rows - 1 Then
                BoreholeGrid.Rows = BoreholeGrid.Rows + 1
                os.ms1.Rows = os.ms1.Rows + 1
                lskv(BoreholeGrid.Row, 1) = 0
                nskv(BoreholeGrid.Row, 1) = 0
            Else
                ' Renaming an existing borehole also updates every matching skv entry and column 0
                ' of both WellsForm grids, and only the WellGrid cursor is restored.
                For i = 1 To kk
                    If skv(i) = ch Then skv(i) = otmetka
                Next i
                j12 = WellsForm.WellGrid.Row
                j14 = WellsForm.WellGrid.Col


                ' Col is set only when a grid has data rows, and with Rows = 1 the loops below do
                ' not run.
                If WellsForm.WellGrid.Rows <> 1 Then
                    WellsForm.WellGrid.Col = 0
                End If
                If WellsForm.BufferGrid.Rows <> 1 Then
                    WellsForm.BufferGrid.Col = 0
                End If

                For i = 1 To WellsForm.WellGrid.Rows - 1
                    WellsForm.WellGrid.Row = i
                    If WellsForm.WellGrid.Text = ch Then WellsForm.WellGrid.Text = otmetka
                Next i
                For i = 1 To WellsForm.BufferGrid.Rows - 1
                    WellsForm.BufferGrid.Row = i
                    If WellsForm.BufferGrid.Text = ch Then WellsForm.BufferGrid.Text = otmetka
                Next i

                If WellsForm.WellGrid.Rows <> 1 Then WellsForm.WellGrid.Row = j12
                If WellsForm.WellGrid.Rows <> 1 Then WellsForm.WellGrid.Col = j14
            End If

        ' After a name change the stripes and highlight are repainted, the cursor is restored and
        ' the foundation list is rebuilt for the selected row.
        BoreholeGrid.Visible = False
        ms_color_ms3()
        BoreholeGrid.Visible = True
        BoreholeGrid.Row = row
        BoreholeGrid.Col = col
        fundu()
        Text4.Text = "0"
        ris()
        BoreholeGrid.Focus()
    End Sub

    ''' <summary>
    ''' Stripes columns 0 to 3 of every data row, starting white and switching colour on each row,
    ''' so rows 1, 3 and 5 are white and rows 2 and 4 are coloured. The row at ims3row is then
    ''' overpainted with the highlight colour.
    ''' </summary>
    Private Sub ms_color_ms3()
        Dim cod, col, row, row_act, col_act As Short
        row_act = BoreholeGrid.Row
        col_act = BoreholeGrid.Col
        cod = 0
        For row = 1 To BoreholeGrid.Rows - 1
            BoreholeGrid.Row = row

            For col = 0 To 3

                BoreholeGrid.Col = col
                If cod = 0 Then
                    BoreholeGrid.CellBackColor = System.Drawing.Color.White

                Else
                    BoreholeGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(&H9AD8C4)
                End If
                If BoreholeGrid.Row = ims3row Then BoreholeGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)
            Next col

            If cod = 0 Then
                cod = 1
            Else
                cod = 0
            End If

        Next row

        ' Painting moves the cursor, and callers such as MS3_DblClick read Row and Col straight
        ' afterwards, so both are restored.
        BoreholeGrid.Row = row_act
        BoreholeGrid.Col = col_act

    End Sub
    ''' <summary>
    ''' Applies the same alternating stripes and highlight to columns 0 and 1 of BoreholeLayerGrid,
    ''' with ims5row as the highlighted row, and restores the cursor afterwards.
    ''' </summary>
    Private Sub ms_color_ms5()
        Dim cod, col, row, row_act, col_act As Short
        row_act = BoreholeLayerGrid.Row
        col_act = BoreholeLayerGrid.Col
        cod = 0
        For row = 1 To BoreholeLayerGrid.Rows - 1
            BoreholeLayerGrid.Row = row

            For col = 0 To 1

                BoreholeLayerGrid.Col = col
                If cod = 0 Then
                    BoreholeLayerGrid.CellBackColor = System.Drawing.Color.White

                Else
                    BoreholeLayerGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HF2D3CC)
                End If

                If BoreholeLayerGrid.Row = ims5row Then BoreholeLayerGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)
            Next col

            If cod = 0 Then
                cod = 1
            Else
                cod = 0
            End If

        Next row

        BoreholeLayerGrid.Row = row_act
        BoreholeLayerGrid.Col = col_act

    End Sub

End Class
