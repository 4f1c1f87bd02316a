' Validates and stores the input of one foundation mark on the Fund form, driven by the
' InputButtons control array. The click handler works in two phases, chosen by whether the edit
' fields are shown. While Text1(1) is hidden it finds the mark, fills the fields from that mark's
' row of the shared table f and related arrays, and opens the editor. While Text1(1) is visible it
' checks the entered values, writes them into the mark's row (a new row at kk + 1 when no row is
' reused), then hides the editor and refreshes the form. Staging values (kr1, kr_temp, the f_i and
' frazog values, the pad settings if11_gp to if22_gp) carry data from the opening phase to the
' storing phase, and most failed checks show a message, set inagr to 1 and return.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.ComponentModel
Imports OpenTK.Graphics.OpenGL
Imports System.Drawing.Imaging
Imports OpenTK
Imports OpenTK.Platform.Windows
Imports System.Management
Imports SysInfoLib
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Drawing.Printing
Imports ComctlLib
Imports MSFlexGridLib
Imports Scripting

Partial Friend Class Fund
    Inherits System.Windows.Forms.Form

    Private Sub cmdvvod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InputButtons.Click
        ' Index is the position of the pressed button in the array; Index 1 jumps to lab1, and any
        ' other index runs the full check-and-store path.
        Dim Index As Short = InputButtons.GetIndex(eventSender)
        Dim irt As Short
        Dim ss3 As String
        Dim ss2 As String
        Dim iopt As Short
        Dim i1 As Short, i2 As Short

        ' Jumping to lab1 skips every check and every write into f except the column 49, 96 and 55
        ' updates made after lab1, and then closes the editor.
        If Index = 1 Then GoTo lab1

        ' For type 12 (Command11 shows 12), the first press while the soil-weight field is visible
        ' and b_fom is still False hands control to fom1 instead of the normal checks. Check5 is
        ' cleared, inagr reset to 0 and b_fom set to True, so the next press takes the normal
        ' route.
        If Text1(4).Visible = True And Val(Command11.Text) = 12 And b_fom = False Then
            If _selectedIndex > 0 Then
                ' Column 37 stores the type minus one, so 11 there is type 12. An existing row of
                ' another type, edited under the same name, may not become type 12; this return
                ' leaves b_fom and inagr unchanged.
                If CShort(f(_selectedIndex, 37)) <> 11 And Val(Command11.Text) = 12 And Text1(0).Text = sname(_selectedIndex) Then
                    MsgBox("Не допускается изменение другого типа соооружения на фундамент оборудования. Необходимо создать новую марку.", MsgBoxStyle.Critical, "Сообщение")
                    Exit Sub
                End If
            End If
            Check5.Checked = False
            inagr = 0
            b_fom = True
            If os.Check2.Checked = False And Val(Command11.Text) = 12 And Val(Fom.TextBox6.Text) <= 1000 Then
                ' The style flags are OR-ed, so OkCancel (1) with AbortRetryIgnore (2) gives 3,
                ' the Yes/No/Cancel set; only a Yes (6) ticks os.Check2. The question is asked
                ' only when os.Check2 is off and Fom.TextBox6 is 1000 or less.
                irt = MsgBox("Для фундаментов оборудования с количестовом обортов до 1000 в минуту для расчета значения амплитуды колебаний необходимо включить расчет осадки. Включить расчет осадки?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.AbortRetryIgnore, "Сообщение")
                If irt = 6 Then os.Check2.Checked = True
            End If
            fom1()
            Exit Sub
        End If

        ' An empty mark name stops the handler in both phases, because this check does not depend
        ' on which fields are visible.
        If Text1(0).Text = "" Then
            MsgBox("Укажите название марки !", MsgBoxStyle.Information, "Редактирование марки")
            inagr = 1
            Exit Sub
        End If

        ss3 = Text1(4).Text
        ' Val accepts only "." as the decimal point and stops at any other character, so "1,7"
        ' would read as 1; swapping the first comma for a dot makes it 1.7. The same swap is
        ' repeated for the other numeric fields below.
        Dim i_temp_gr As Short = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp_gr > 0 Then ss3 = VB.Left(ss3, i_temp_gr - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp_gr)
        ' The soil-weight check applies only when Text1(4) is shown, which is during the storing
        ' phase.
        If Val(ss3) = 0 And Text1(4).Visible = True Then
            MsgBox("Задайте вес грунта !", MsgBoxStyle.Critical, "Исходные данные")
            inagr = 1
            Exit Sub
        End If

        sys9 = sys8

        ' When the selected row has 1 in column 122 and b_loads is False, only zamoroz runs.
        ' Storing a row always writes 0 back into column 122.
        If _selectedIndex <> 0 And b_loads = False Then If f(_selectedIndex, 122) = 1 Then zamoroz() : Exit Sub

        ' Button5 is sized to span the rectangle from the left of Label3(5) and the top of
        ' Text1(2) to the bottom-right corner of Text1(15), the area of the load fields it
        ' replaces for type 12.
        Button5.Left = Label3(5).Left
        Button5.Top = Text1(2).Top
        Button5.Width = Text1(15).Left + Text1(15).Width - Label3(5).Left
        Button5.Height = Text1(15).Top + Text1(15).Height - Text1(2).Top

        ' The block of checks down to lab_exit3 runs only while Text1(4) is visible; otherwise the
        ' handler goes straight to lab_exit3.
        If Text1(4).Visible = True Then

            ' Type 12 marks require borehole mode. Given R ("R задано") is refused, and so are a
            ' circular base, combinations ticked in Check5 before fom1 has run, and any seismic
            ' setting other than "Сейсмика (нет)".
            If Command16.Text = "R задано" And Val(Command11.Text) = 12 Then
                MsgBox("Для фундаментов оборудования расчет выполняется только по скважине.", MsgBoxStyle.Critical, "Сообщение")
                inagr = 1
                Exit Sub
            End If

            If Command3(2).Text = "Круг" And Val(Command11.Text) = 12 Then
                MsgBox("Для фундаментов оборудования расчет с круглой полошвой не доступен.", MsgBoxStyle.Critical, "Сообщение")
                inagr = 1
                Exit Sub
            End If

            If Val(Command11.Text) = 12 And Check5.Checked = True And b_fom = False Then
                MsgBox("Для фундаментов оборудования комбинации следует задавать в окне с нагрузками.", MsgBoxStyle.Critical, "Сообщение")
                inagr = 1
                Check5.Checked = False
                Exit Sub
            End If

            If Command4.Text <> "Сейсмика (нет)" And Val(Command11.Text) = 12 Then
                MsgBox("Для фундаментов оборудования расчет на особое сочетание не предусмотрен.", MsgBoxStyle.Critical, "Сообщение")
                inagr = 1
                Exit Sub
            End If

            ' For type 12, Text1(3) may hold up to three slash-separated fields, and the third
            ' must be zero or absent. The text is copied with every comma turned into a dot before
            ' it is split.
            If Val(Command11.Text) = 12 Then

                Dim ip5 As Integer
                ss3 = Replace(Text1(3).Text, ",", ".")

                ip5 = InStr(1, ss3, "/")
                If ip5 <> 0 Then

' The loop drops one character at a time until the text starts with "/", then drops that slash.
' For example, "1.5/2.0/0.3" becomes "2.0/0.3"; text without a slash skips this step.
l_rgt:                  ss3 = VB.Right(ss3, Len(ss3) - 1)
                    If VB.Left(ss3, 1) <> "/" Then GoTo l_rgt

                    ss3 = VB.Right(ss3, Len(ss3) - 1)

                End If

                ' A further slash leads to the third field, so "2.0/0.3" becomes "0.3" and is
                ' checked. With no further slash ss3 is emptied, so no pad is reported.
                ip5 = InStr(1, ss3, "/")
                If ip5 <> 0 Then

l_rgt1:                 ss3 = VB.Right(ss3, Len(ss3) - 1)
                    If VB.Left(ss3, 1) <> "/" Then GoTo l_rgt1

                    ss3 = VB.Right(ss3, Len(ss3) - 1)

                Else
                    ss3 = ""
                End If

                If Val(ss3) > 0 Then
                    MsgBox("Для фундаментов оборудования расчет с подбетонкой не реализован.", MsgBoxStyle.Critical, "Сообщение")
                    inagr = 1
                    Exit Sub
                End If

            End If

            ' Borehole mode needs the building height in Text6(1) unless Check3 is ticked.
            If Val(Text6(1).Text) = 0 And Command16.Text = "R по скважине" And Check3.CheckState = CheckState.Unchecked Then
                MsgBox("Задайте высоту здания (отсека)!", MsgBoxStyle.Critical, "Сообщение")
                inagr = 1
                Exit Sub
            End If

            ' Soil and water loads chosen in polez (any of chb1 to chb4) are calculated only in
            ' borehole mode, so they are refused when R is given directly.
            If (polez.chb1.Checked Or polez.chb2.Checked Or polez.chb3.Checked Or polez.chb4.Checked) And Command16.Text <> "R по скважине" Then
                MsgBox("При расчете по заданному Rгр учет нагрузок от грунта и воды не выполняется! Отмените учет нагрузок от грунта и воды или включите расчет Rгр по скважине.", MsgBoxStyle.Critical, "Сообщение")
                inagr = 1
                Exit Sub
            End If

            If Val(Text6(2).Text) = 0 And Command16.Text = "R по скважине" Then
                MsgBox("Задайте удельный вес грунта засыпки Y'!", MsgBoxStyle.Critical, "Сообщение")
                inagr = 1
                Exit Sub
            End If

            ' Text6(7) must be nonzero in both R modes, while Text6(2) is checked only in borehole
            ' mode.
            If Val(Text6(7).Text) = 0 Then
                MsgBox("Задайте угол внутреннего трения грунта засыпки ф'!", MsgBoxStyle.Critical, "Сообщение")
                inagr = 1
                Exit Sub
            End If

            ' The pad settings must agree in borehole mode. Pad 2 (if21_gp) needs a pad 1 soil
            ' (if11_gp), and each chosen soil needs a nonzero thickness (if12_gp, if22_gp).
            If if11_gp = 0 And if21_gp <> 0 And Command16.Text = "R по скважине" Then
                MsgBox("Задайте тип грунта для подушки 1 или отмените подушку 2 !", MsgBoxStyle.Critical, "Сообщение")
                inagr = 1
                Exit Sub
            End If

            If if11_gp <> 0 And if12_gp = 0 And Command16.Text = "R по скважине" Then
                MsgBox("Не задана толщина грунтовой подушки 1 !", MsgBoxStyle.Critical, "Сообщение")
                inagr = 1
                Exit Sub
            End If

            If if21_gp <> 0 And if22_gp = 0 And Command16.Text = "R по скважине" Then
                MsgBox("Не задана толщина грунтовой подушки 2 !", MsgBoxStyle.Critical, "Сообщение")
                inagr = 1
                Exit Sub
            End If

            ' ss5 holds the message shared by three refusals for type 10 in borehole mode: Check3
            ' ticked, _Text6_1 equal to 0, or _Text6_0 divided by _Text6_1 above 1.5. For example,
            ' 30 / 25 = 1.2 passes and 45 / 25 = 1.8 is refused. The zero test comes first, so the
            ' division never has a zero divisor.
            Dim ss5 = "В соответствии с требованиями СП375.1325800.2023 п.9.2.3 для расчета R грунта основания фундаментов дымовых труб высотой более 15 метров сооружение следует принимать с жесткой конструктивной схемой L/H<=1.5"

            If Val(Command11.Text) = 10 And Check3.Checked And Command16.Text = "R по скважине" Then
                MsgBox(ss5, MsgBoxStyle.Critical, "Сообщение")
                inagr = 1
                Exit Sub
            End If

            If Val(Command11.Text) = 10 And Not Check3.Checked And Command16.Text = "R по скважине" Then
                If Val(_Text6_1.Text) = 0 Then
                    MsgBox(ss5, MsgBoxStyle.Critical, "Сообщение")
                    inagr = 1
                    Exit Sub
                Else
                    If Val(_Text6_0.Text) / Val(_Text6_1.Text) > 1.5 Then
                        MsgBox(ss5, MsgBoxStyle.Critical, "Сообщение")
                        inagr = 1
                        Exit Sub
                    End If
                End If
            End If

            ' The borehole geometry checks apply only in borehole mode; in given-R mode the
            ' handler goes straight to lab_exit3.
            If Command16.Text <> "R по скважине" Then GoTo lab_exit3

            Dim ik1 As Short
            ' This loop runs exactly once. Because its Dim statements are block-scoped, the same
            ' names can be declared again in the later one-pass loop.
            For ik1 = 1 To 1

                skvaj.BoreholeGrid.Col = 0
                ' The grid's current row and column are saved so they can be restored after the
                ' lookup. Column 0 of rows 1 to Rows − 2 is searched for the borehole named in
                ' Combo1(0); if none matches, the remaining borehole checks are skipped through
                ' lab_exit3.
                Dim im1 As Short = skvaj.BoreholeGrid.Row
                Dim im As Short = skvaj.BoreholeGrid.Col
                Dim im2 As Short
                For im2 = 1 To skvaj.BoreholeGrid.Rows - 2
                    skvaj.BoreholeGrid.Row = im2
                    If skvaj.BoreholeGrid.Text = Combo1(0).Text Then GoTo l3
                Next im2
                GoTo lab_exit3
l3:
                skvaj.BoreholeGrid.Col = 1
                Text1(3).Text = Replace(Text1(3).Text, ",", ".")
                Text1(17).Text = Replace(Text1(17).Text, ",", ".")
                ' Val of Text1(3) reads only its first slash field, so "1.5/2.0/0.3" counts as
                ' 1.5. The base is refused when skvaj.Text1 + Text1(17) − Text1(3) − column 1 of
                ' the borehole row exceeds 0.0001. For example, 100.0 + 0 − 1.5 − 98.0 = 0.5 is
                ' refused.
                If Val(skvaj.Text1.Text) + Val(Text1(17).Text) - Val(Text1(3).Text) - Val(skvaj.BoreholeGrid.Text) > 0.0001 Then
                    MsgBox("Подошва фундамента выше устья скважины.", MsgBoxStyle.Critical, "Сообщение")
                    inagr = 1
                    Exit Sub
                End If

                skvaj.BoreholeGrid.Row = im1
                skvaj.BoreholeGrid.Col = im

            Next ik1

            ' The groundwater check needs skvaj.Check4 ticked, borehole mode, and a pad 1 with
            ' both a soil and a thickness; otherwise it is skipped.
            If skvaj.Check4.CheckState = CheckState.Unchecked Then GoTo lab_exit3
            If Command16.Text <> "R по скважине" Then GoTo lab_exit3

            For i1 = 1 To 1

                If if11_gp = 0 Then Exit For
                If if12_gp = 0 Then Exit For

                skvaj.BoreholeGrid.Col = 0
                Dim im1 As Short = skvaj.BoreholeGrid.Row
                Dim im As Short = skvaj.BoreholeGrid.Col
                Dim im2 As Short
                For im2 = 1 To skvaj.BoreholeGrid.Rows - 2
                    skvaj.BoreholeGrid.Row = im2
                    If skvaj.BoreholeGrid.Text = Combo1(0).Text Then GoTo l5
                Next im2
                GoTo lab_exit3
l5:
                skvaj.BoreholeGrid.Col = 2
                Text1(3).Text = Replace(Text1(3).Text, ",", ".")
                Text1(17).Text = Replace(Text1(17).Text, ",", ".")
                ' Let d = skvaj.Text1 + Text1(17) − Text1(3) − column 2 of the borehole row. The
                ' level must not lie strictly inside pad 1, that is between 0.0001 and
                ' if12_gp/1000 − 0.0001. With if12_gp 500, d of 0 or below, or 0.5 and above,
                ' passes, while d = 0.3 is refused.
                If Val(skvaj.Text1.Text) + Val(Text1(17).Text) - Val(Text1(3).Text) - Val(skvaj.BoreholeGrid.Text) > 0.0001 And Val(skvaj.Text1.Text) + Val(Text1(17).Text) - Val(Text1(3).Text) - Val(skvaj.BoreholeGrid.Text) < if12_gp / 1000 - 0.0001 Then
                    MsgBox("УГВ не на границе грунтовой подушки.", MsgBoxStyle.Critical, "Сообщение")
                    inagr = 1
                    Exit Sub
                End If

                ' For pad 2 the same test is shifted down by pad 1's thickness. d − if12_gp/1000
                ' must not lie strictly between 0 and if22_gp/1000, with the same 0.0001 margins.
                If if21_gp <> 0 And if22_gp <> 0 Then
                    If Val(skvaj.Text1.Text) + Val(Text1(17).Text) - Val(Text1(3).Text) - if12_gp / 1000 - Val(skvaj.BoreholeGrid.Text) > 0.0001 And Val(skvaj.Text1.Text) + Val(Text1(17).Text) - Val(Text1(3).Text) - if12_gp / 1000 - Val(skvaj.BoreholeGrid.Text) < if22_gp / 1000 - 0.0001 Then
                        MsgBox("УГВ не на границе грунтовой подушки.", MsgBoxStyle.Critical, "Сообщение")
                        inagr = 1
                        Exit Sub
                    End If
                End If

                skvaj.BoreholeGrid.Row = im1
                skvaj.BoreholeGrid.Col = im

            Next i1

        End If

' Both phases reach this point. Most checks below test Text1(3) visibility, so they apply only
' while the editor is open; the name checks apply always.
lab_exit3:

        ss3 = Text1(3).Text
        Dim i_temp As Short = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
        If Val(ss3) = 0 And Text1(3).Visible = True Then
            MsgBox("Задайте высоту фундамента !", MsgBoxStyle.Critical, "Исходные данные")
            inagr = 1
            Exit Sub
        End If

        ' Quotes and the characters / \ * | are refused in the mark name in both phases.
        If InStr(Text1(0).Text, """") > 0 Then
            MsgBox("Исключите из назавания марки кавычки.", MsgBoxStyle.Exclamation, "Исходные данные")
            inagr = 1
            Exit Sub
        End If

        If (InStr(Text1(0).Text, "/") > 0 Or InStr(Text1(0).Text, "\") > 0 Or InStr(Text1(0).Text, "*") > 0 Or InStr(Text1(0).Text, "|") > 0) Then
            MsgBox("В названии марки присутствуют недопустимые символы: /|\*.", MsgBoxStyle.Exclamation, "Исходные данные")
            inagr = 1
            Exit Sub
        End If


        If (Val(Text1(12).Text) < 0 Or Val(Text1(13).Text) < 0 Or Val(Text1(14).Text) < 0 Or Val(Text1(15).Text) < 0 Or Val(Text1(16).Text) < 0) And Text1(3).Visible = True Then
            MsgBox("Значение коэффициента длительной части не может быть отрицательным !", MsgBoxStyle.Critical, "Исходные данные")
            inagr = 1
            Exit Sub
        End If

        ' Text1(11) holds the allowed uplift percentage. Any nonzero value is refused for types up
        ' to 2 and for types 10 and 11. The cap is 25 for other types and 33 for type 4, so 30
        ' passes for type 4 but is refused for type 3.
        ss3 = Text1(11).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)

        If Val(ss3) > 0 And Text1(3).Visible = True And (Val(Command11.Text) <= 2 Or Val(Command11.Text) = 10 Or Val(Command11.Text) = 11) Then
            MsgBox("Для заданного типа сооружения отрыв не допускается !", MsgBoxStyle.Critical, "Исходные данные")
            inagr = 1
            Exit Sub
        End If

        If Val(ss3) > 25 And Text1(3).Visible = True And Not (Val(Command11.Text) = 4) Then
            MsgBox("Отрыв не должен превышать 25% !", MsgBoxStyle.Critical, "Исходные данные")
            inagr = 1
            Exit Sub
        End If

        If Val(ss3) > 33 And Text1(3).Visible = True And Val(Command11.Text) = 4 Then
            MsgBox("Отрыв не должен превышать 33% !", MsgBoxStyle.Critical, "Исходные данные")
            inagr = 1
            Exit Sub
        End If

        ' With MenuItem14 ticked and Frame2 shown, a nonzero Text1(11) also needs Text1(10) of at
        ' least 15.29052. Clearing MenuItem14 removes this limit.
        If Val(ss3) > 0 And Text1(3).Visible = True And Val(Text1(10).Text) < 15.29052 And MenuItem14.Checked = True And Frame2.Visible = True Then
            MsgBox("Для грунта с R<150кПа отрыв не допускается. Для отмены этого ограничения воспользуйтесь пунктом меню 'Дополнительно'.", MsgBoxStyle.Critical, "Исходные данные")
            inagr = 1
            Exit Sub
        End If

        ' In the Frame2 layout Text1(10) must be nonzero. In the Frame6 layout a borehole must be
        ' selected in Combo1(0), and the extra message about cancelling appears only when the list
        ' is empty.
        If Val(Text1(10).Text) = 0 And Text1(3).Visible = True And Frame2.Visible = True Then
            MsgBox("Задайте расчетное сопротивление грунта с помощью таблицы 'Геология'. В первой строке вы можете задать свое значение R, без подсчета по формуле.", MsgBoxStyle.Critical, "Исходные данные")
            inagr = 1
            Exit Sub
        End If

        If Text1(3).Visible = True And Frame6.Visible = True And (Combo1(0).Items.Count = 0 Or Combo1(0).Text = "") Then
            MsgBox("Не задано ни одной геологической скважины.", MsgBoxStyle.Critical, "Исходные данные")
            If Combo1(0).Items.Count = 0 Then
                MsgBox("Необходимо отменить режим редактирования (ОТМЕНА) и задать скважины или переключиться в режим расчета по заданному Rгр (R ПО СКВАЖИНЕ - R ЗАДАНО). Более подробную справку смотрите в помощи по работе с программой.", MsgBoxStyle.Information, "Исходные данные")
            End If

            inagr = 1
            Exit Sub
        End If

        ' ss is not declared in this procedure. The loop copies Text1(3) and removes characters up
        ' to and including the first slash, keeping the fields from the second onward; Val of the
        ' result is the depth. For example, "1.5/2.0/0.3" leaves "2.0/0.3" and a depth of 2.0.
        ' Without a slash ss stays empty and the depth message is shown.
        If Text1(3).Visible = True Then

            ss = ""

            If InStr(1, Text1(3).Text, "/") = 0 Then GoTo l_4h

            ss = Text1(3).Text
            For i1 = 1 To Len(Text1(3).Text)
                If VB.Left(ss, 1) = "/" Then ss = VB.Right(ss, Len(ss) - 1) : Exit For
                ss = VB.Right(ss, Len(ss) - 1)
            Next i1
l_4h:
            Dim i_temp2 As Short = InStr(1, ss, ",", CompareMethod.Text)
            If i_temp2 > 0 Then ss = VB.Left(ss, i_temp2 - 1) & "." & VB.Right(ss, Len(ss) - i_temp2)
            If Val(ss) <= 0 Then
                MsgBox("Задайте глубину фундамента!", MsgBoxStyle.Critical, "Исходные данные")
                inagr = 1
                Exit Sub
            End If

            ' The second field of ss is dropped to reach the pad height, so "1.5/2.0/0.3"
            ' leaves "0.3", and "1.5/2.0" has no pad.
            If InStr(1, Text1(3).Text, "/") = 0 Then GoTo l_5h
            ' Only text with a second slash keeps a third field; with a single slash ss is
            ' emptied, so the pad checks below find no pad height.
            i1 = InStr(1, Text1(3).Text, "/")
            If InStr(i1 + 1, Text1(3).Text, "/") = 0 Then ss = "" : GoTo l_5h
            For i1 = (i1 + 1) To Len(Text1(3).Text)
                If VB.Left(ss, 1) = "/" Then ss = VB.Right(ss, Len(ss) - 1) : Exit For
                ss = VB.Right(ss, Len(ss) - 1)
            Next i1
l_5h:
            i_temp2 = InStr(1, ss, ",", CompareMethod.Text)
            If i_temp2 > 0 Then ss = VB.Left(ss, i_temp2 - 1) & "." & VB.Right(ss, Len(ss) - i_temp2)
            ' A pad height above zero is refused while a soil for pad 1 is set, and a pad height
            ' that is present must be at least 0.3.
            If Val(ss) > 0 And (if11_gp <> 0 Or if11_gp <> 0) Then
                MsgBox("Не допускается одновременно задавать грунтовую подушку и подбетонку.", MsgBoxStyle.Critical, "Исходные данные")
                inagr = 1
                Exit Sub
            End If

            If Val(ss) > 0 And Val(ss) < 0.3 Then
                MsgBox("Высота подбетонки не менее 300мм. Более подробно о подбетонке смотрите в помощи по работе с программой.", MsgBoxStyle.Critical, "Исходные данные")
                inagr = 1
                Exit Sub
            End If

        End If

        ' From here the comma swap is written back into each field, so values parsed later by Val
        ' read as decimals. Only the first comma of each field is swapped, except in Text1(3).
        ss3 = Text1(2).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(2).Text = ss3
        End If

        ss3 = Text1(1).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(1).Text = ss3
        End If

' Text1(3) can hold one decimal comma per field, as in "1,5/2,0/0,3", so the jump back to lab29
' repeats the swap until no comma remains.
lab29:
        ss3 = Text1(3).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(3).Text = ss3
            GoTo lab29
        End If

        ss3 = Text1(11).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(11).Text = ss3
        End If

        ss3 = Text1(4).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(4).Text = ss3
        End If

        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(4).Text = ss3
        End If

        ss3 = Text1(5).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(5).Text = ss3
        End If

        ss3 = Text1(6).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(6).Text = ss3
        End If

        ss3 = Text1(7).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(7).Text = ss3
        End If

        ss3 = Text1(8).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(8).Text = ss3
        End If

        ss3 = Text1(9).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(9).Text = ss3
        End If

        ' In the borehole layout (Frame6 shown) Text1(10) is forced to "0" before conversion, so a
        ' given-R value is not stored with a borehole mark.
        If Frame6.Visible = True Then Text1(10).Text = "0"
        ss3 = Text1(10).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(10).Text = ss3
        End If

        ss3 = Text1(12).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(12).Text = ss3
        End If

        ss3 = Text1(13).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(13).Text = ss3
        End If

        ss3 = Text1(14).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(14).Text = ss3
        End If

        ss3 = Text1(15).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(15).Text = ss3
        End If

        ss3 = Text1(16).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(16).Text = ss3
        End If

        ss3 = Text1(17).Text
        i_temp = InStr(1, ss3, ",", CompareMethod.Text)
        If i_temp > 0 Then
            ss3 = VB.Left(ss3, i_temp - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp)
            Text1(17).Text = ss3
        End If


        ' kr1 keeps the row selected before the press, and _selectedIndex is cleared. The search
        ' below sets it again; if it stays 0, the entry is stored as a new row at kk + 1.
        kr1 = _selectedIndex
        _selectedIndex = 0

        ' In the opening phase the seven _loadTable staging values are cleared, so a mark without
        ' a matching row starts from zeros. They are refilled from _loadTable below when a row is
        ' found.
        If Text1(1).Visible = False Then _scaleFactorA = 0 : _scaleFactorB = 0 : _hollowRatioA = 0 : _scaleFactorC = 0 : _hollowRatioB = 0 : _edgeOffsetA = 0 : _edgeOffsetB = 0

        ' While the editor is open LoadGrid is usable, and FlexGrid and Command6 are disabled; in
        ' the storing phase the reverse holds until the closing steps.
        If Text1(1).Visible = False Then
            LoadGrid.Enabled = True
            FlexGrid.Enabled = False
            Command6.Enabled = False
        Else
            LoadGrid.Enabled = False
            FlexGrid.Enabled = True
            Command6.Enabled = True
        End If

        ' i counts every row with the entered name; more than one means the mark already has
        ' several load combinations.
        Dim i As Short
        i = 0
        Dim ik As Short
        For ik = 1 To kk
            If Text1(0).Text = sname(ik) Then i = i + 1
        Next ik

        ' The loop visits rows with the entered name. While storing, a name owned by another row
        ' (or any match when Check5 is ticked) leads to a question. A No answer (7), or the
        ' several-combinations notice, restores kr1 and returns. Check5 ticked leaves the loop
        ' with _selectedIndex still 0, so the entry is appended as a new combination row.
        For i1 = 1 To kk
            iopt = 0
            If Text1(0).Text = sname(i1) Then

                If Text1(1).Visible = True Then
                    If (kr1 <> i1 And Check5.CheckState <> CheckState.Checked) Or Check5.CheckState = CheckState.Checked Then
                        ' The overwrite question is asked only when exactly one row has this name
                        ' and i_ch_3 is −1.
                        If Check5.CheckState <> CheckState.Checked And i = 1 And i_ch_3 = -1 Then iopt = MsgBox("Указанная марка уже существует! Вы хотите скорректировать данные по этой марке ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Ввод данных")
                        If Check5.CheckState <> CheckState.Checked And i > 1 And Text1(0).Text <> sname(kr1) Then
                            iopt = MsgBox("Указанная марка уже существует с несколькими комбинациями загружений! Для корректировки данных необходимо заранее выбрать нужную комбинацию в таблице марок.", MsgBoxStyle.Information, "Ввод данных")
                            iopt = 7
                            FlexGrid.Enabled = False
                        End If

                        If Check5.CheckState = CheckState.Checked And FreeFile() = 1 And inewkombi = 0 And b_fom = False Then iopt = MsgBox("Указанная марка уже существует! Вы хотите добавить новую комбинацию нагрузок по ней?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Ввод данных")
                        If iopt = 7 Then
                            _selectedIndex = kr1
                            Exit Sub
                        End If

                        If Check5.CheckState = CheckState.Checked Then
                            Exit For
                        End If
                    End If
                End If

                ' Since i counts at least this matching row, _selectedIndex ends as kr1, the row
                ' chosen before the press; ichch passes that index on to chch.
                _selectedIndex = i1
                If i > 0 Then _selectedIndex = kr1

                ichch = _selectedIndex
                chch()

                ' In the opening phase the row's seven _loadTable columns refill the staging
                ' values. The storing phase writes them back to the same columns.
                If Text1(1).Visible = False Then
                    _scaleFactorA = _loadTable(_selectedIndex, 1)
                    _scaleFactorB = _loadTable(_selectedIndex, 2)
                    _hollowRatioA = _loadTable(_selectedIndex, 3)
                    _scaleFactorC = _loadTable(_selectedIndex, 4)
                    _hollowRatioB = _loadTable(_selectedIndex, 5)
                    _edgeOffsetA = _loadTable(_selectedIndex, 6)
                    _edgeOffsetB = _loadTable(_selectedIndex, 7)
                End If

                If i >= 1 Then
                    Exit For
                End If

            End If

        Next i1

        ' Storing is refused once kk + 3 exceeds 5999.
        If Text1(1).Visible = True And kk + 3 > 5999 Then
            MsgBox("Слишком много марок", MsgBoxStyle.Critical, "Ввод данных")
            inagr = 1
            Exit Sub
        End If

        If _selectedIndex <> 0 Then
            ' Seventeen rows are shown, starting at _scrollIndex. A selection outside _scrollIndex
            ' to _scrollIndex + 16 moves the window to start at it, capped at 2984. For example,
            ' row 40 with _scrollIndex 10 lies past 26, so _scrollIndex becomes 40.
            If _selectedIndex > _scrollIndex + 16 Or _selectedIndex < _scrollIndex Then
                _scrollIndex = _selectedIndex
                If _scrollIndex > 2984 Then _scrollIndex = 2984
                If Text1(1).Visible = False Then pocaz()
            End If

            ' Columns 1 to 10 fill Text1(1) to Text1(10) with up to three decimals. When the unit
            ' label is not "т, тм", ConvertLoadsToKn converts them for display, and
            ' ConvertLoadsToT converts them back before storing.
            For i = 1 To 10
                If Text1(1).Visible = False Then Text1(i).Text = Format(f(_selectedIndex, i), "0.0##")
            Next i

            If Label34(1).Text <> "т, тм" And Text1(1).Visible = False Then ConvertLoadsToKn()

            ' Columns 25 to 29 fill Text1(12) to Text1(16), column 38 fills Text1(17), and column
            ' 15 fills Text1(11); the storing phase writes them back to the same columns.
            For i = 12 To 16
                If Text1(1).Visible = False Then Text1(i).Text = CStr(f(_selectedIndex, i + 13))
            Next i

            If Text1(1).Visible = False Then Text1(17).Text = Format(f(_selectedIndex, 38), "0.0##")

            If Text1(1).Visible = False Then
                Text1(11).Text = CStr(f(_selectedIndex, 15))

                ' Text1(3) gains "/column 16/column 82" and Text1(4) gains "/column 34", building
                ' the slash fields that the storing phase splits again from the right. For
                ' example, 1.5 with column 16 = 2 and column 82 = 0 gives "1.5/2.0/0.0" in a
                ' culture that uses a dot.
                Text1(3).Text = Text1(3).Text & "/" & Format(f(_selectedIndex, 16), "0.0##") & "/" & Format(f(_selectedIndex, 82), "0.0##")

                Text1(4).Text = Text1(4).Text & "/" & Format(f(_selectedIndex, 34), "0.0##")

                ' Column 37 decides which of Text5(0) to Text5(3) reads "true". Values 0, 9 and 10
                ' choose Text5(0), and 1 to 3 choose Text5(1) to Text5(3). Values 4 to 8 clear all
                ' four and copy the value into b_otr. Only 11 passes the last test, which clears
                ' all four and sets b_otr1 to 11 − 11, that is 0.
                If f(_selectedIndex, 37) = 0 Or f(_selectedIndex, 37) = 9 Or f(_selectedIndex, 37) = 10 Then
                    Text5(0).Text = "true"
                    Text5(1).Text = "false"
                    Text5(2).Text = "false"
                    Text5(3).Text = "false"
                    b_otr = 0
                    b_otr1 = -1
                End If

                If f(_selectedIndex, 37) = 1 Then
                    Text5(0).Text = "false"
                    Text5(1).Text = "true"
                    Text5(2).Text = "false"
                    Text5(3).Text = "false"
                    b_otr = 0
                    b_otr1 = -1
                End If

                If f(_selectedIndex, 37) = 2 Then
                    Text5(0).Text = "false"
                    Text5(1).Text = "false"
                    Text5(2).Text = "true"
                    Text5(3).Text = "false"
                    b_otr = 0
                    b_otr1 = -1
                End If

                If f(_selectedIndex, 37) = 3 Then
                    Text5(0).Text = "false"
                    Text5(1).Text = "false"
                    Text5(2).Text = "false"
                    Text5(3).Text = "true"
                    b_otr = 0
                    b_otr1 = -1
                End If

                If f(_selectedIndex, 37) >= 4 And f(_selectedIndex, 37) < 9 Then
                    Text5(0).Text = "false"
                    Text5(1).Text = "false"
                    Text5(2).Text = "false"
                    Text5(3).Text = "false"
                    b_otr = CShort(f(_selectedIndex, 37))
                    b_otr1 = -1
                End If

                If f(_selectedIndex, 37) >= 11 And f(_selectedIndex, 37) <= 11 Then
                    Text5(0).Text = "false"
                    Text5(1).Text = "false"
                    Text5(2).Text = "false"
                    Text5(3).Text = "false"
                    b_otr = 0

                    b_otr1 = 11 - f(_selectedIndex, 37)
                End If

                Text4.Text = ltip(_selectedIndex)

                ' Stored column 17 is reduced by one, and −1 becomes 3: a stored 2 gives 1, and a
                ' stored 0 gives 3. _recalcFromCode is 1 only for the Command5_Click call; the
                ' storing phase writes back whatever _checkIndex is at that time.
                _checkIndex = Int(f(_selectedIndex, 17))
                _checkIndex = _checkIndex - 1
                If _checkIndex = -1 Then _checkIndex = 3
                _recalcFromCode = 1
                Command5_Click(Command5, New System.EventArgs())
                _recalcFromCode = 0

                ' kmnu is derived from column 18 in the same way, except that 0 becomes 4: a
                ' stored 1 gives 0 and then 4. icmd6 is 1 only for the Comm6_Click call.
                kmnu = Int(f(_selectedIndex, 18))
                kmnu = kmnu - 1
                If kmnu = 0 Then kmnu = 4
                icmd6 = 1

                Comm6_Click(Comm6, New System.EventArgs())
                icmd6 = 0

            End If
        End If

        ' Opening phase: from here to its Exit Sub the editor is shown and filled. Of the row's
        ' stored data, only column 89 can change.
        If Text1(1).Visible = False Then

            If Frame2.Visible = True Then
                Frame5.Visible = False
                Frame2.Width = VB6.TwipsToPixelsX(9450)
            Else
                Frame6.Width = VB6.TwipsToPixelsX(9450)
                Frame5.Visible = False
            End If

            b_polez = False
            b_sohr = False
            b_polez_red = False

            ' Column 96 ticks at most one of polez.chb1 to chb4 (values 1 to 4), and only while
            ' the row's name still equals the entered name; otherwise all four are cleared.
            If _selectedIndex > 0 Then
                If f(_selectedIndex, 96) = 1 And sname(_selectedIndex) = Text1(0).Text Then
                    polez.chb1.Checked = True
                Else
                    polez.chb1.Checked = False
                End If

                If f(_selectedIndex, 96) = 2 And sname(_selectedIndex) = Text1(0).Text Then
                    polez.chb2.Checked = True
                Else
                    polez.chb2.Checked = False
                End If

                If f(_selectedIndex, 96) = 3 And sname(_selectedIndex) = Text1(0).Text Then
                    polez.chb3.Checked = True
                Else
                    polez.chb3.Checked = False
                End If

                If f(_selectedIndex, 96) = 4 And sname(_selectedIndex) = Text1(0).Text Then
                    polez.chb4.Checked = True
                Else
                    polez.chb4.Checked = False
                End If
            Else
                polez.chb1.Checked = False
                polez.chb2.Checked = False
                polez.chb3.Checked = False
                polez.chb4.Checked = False
            End If

            LoadGrid.Width = VB6.TwipsToPixelsX(9180)

            MenuItem23.Enabled = False

            ' Command11 shows column 37 plus one, the inverse of storing, which writes Command11
            ' minus one.
            If kr1 <> 0 Then Command11.Text = Format(f(kr1, 37) + 1, "0")

            ' For types other than 12, all of Text1(1) to Text1(17) are shown. For type 12,
            ' Text1(5) to Text1(9) and Text1(12) to Text1(16) stay hidden, Button5 is shown, and
            ' Button5_Click runs on each pass with b_button5 raised unless b_fom is True. In the
            ' borehole layout Text1(10) is hidden again.
            For i = 1 To 17
                If Val(Command11.Text) <> 12 Then
                    Text1(i).Visible = "True"
                    Button5.Visible = False
                Else
lab7:
                    If (i < 5 Or i > 9) And (i < 12 Or i > 16) Then Text1(i).Visible = True
                    Button5.Visible = True
                    b_button5 = True
                    If b_fom = False Then Button5_Click(Button5, New System.EventArgs())
                    b_button5 = False
                End If
                If Frame6.Visible Then Text1(10).Visible = False
            Next i

            Label34(1).Visible = True

            Command4.Visible = True
            Command16.Visible = True
            Button4.Visible = False

            Text6(2).ReadOnly = False
            Text6(7).ReadOnly = False
            FirstTextBox.ReadOnly = False

            Check2.Enabled = True
            Frame9.Enabled = True
            If Check2.CheckState = CheckState.Checked Then Frame11.Enabled = True Else Frame11.Enabled = False

            ' Column 36 is 0 for borehole mode and nonzero for given R; column 35 is 0 for no
            ' seismic. The matching menu handler (rfrefe_Click or efrrtgrt_Click) is run so the
            ' layout follows the stored mode. A new mark defaults to borehole mode without
            ' seismic.
            If kr1 <> 0 Then

                If f(kr1, 36) = 0 Then
                    Label6(1).Text = "Скв."
                    Combo1(0).Visible = True
                    Command19.Visible = True
                    Combo2.Visible = True
                    Text1(18).Visible = True
                    Label6(2).Visible = True
                    Label6(3).Visible = True
                    Label6(1).Left = VB6.TwipsToPixelsX(1035)
                    Label6(1).Width = VB6.TwipsToPixelsX(360)
                Else
                    Label6(1).Text = "Геология:"
                    Label6(1).Left = VB6.TwipsToPixelsX(1475)
                    Label6(1).Width = VB6.TwipsToPixelsX(870)
                    Text1(18).Visible = False
                    Label6(2).Visible = False
                    Label6(3).Visible = False
                End If

                If f(kr1, 35) = 0 Then
                    Command4.Text = "Сейсмика (нет)"
                Else
                    Command4.Text = "Сейсмика (да)"
                End If

                If f(kr1, 36) = 0 Then
                    Command16.Text = "R по скважине"
                    rfrefe_Click(rfrefe, New System.EventArgs())
                Else
                    Command16.Text = "R задано"
                    efrrtgrt_Click(ManualRMenuItem, New System.EventArgs())
                End If

            Else
                Label6(1).Text = "Скв."
                Combo1(0).Visible = True
                Command19.Visible = True
                Combo2.Visible = True
                Command4.Text = "Сейсмика (нет)"
                Command16.Text = "R по скважине"
                Text1(18).Visible = True
                Label6(2).Visible = True
                Label6(3).Visible = True
                Label6(1).Left = VB6.TwipsToPixelsX(1035)
                Label6(1).Width = VB6.TwipsToPixelsX(360)
            End If

            ' Text6 and the five named boxes are filled from columns 39 to 48 and 92 to 98. A new
            ' mark gets fixed defaults such as 1.7, 30 and Check3 ticked. Replace keeps a dot in
            ' the boxes it wraps when Format yields a comma.
            If kr1 <> 0 Then
                Text6(2).Text = Format(f(kr1, 39), "0.0#")
                Text6(7).Text = Format(f(kr1, 40), "0")
                FirstTextBox.Text = Replace(Format(f(kr1, 92), "0.0#"), ",", ".")
                SecondTextBox.Text = Format(f(kr1, 93), "0")
                ThirdTextBox.Text = Replace(Format(f(kr1, 94), "0.0#"), ",", ".")
                FourthTextBox.Text = Replace(Format(f(kr1, 97), "0.0#"), ",", ".")
                FifthTextBox.Text = Replace(Format(f(kr1, 98), "0.0#"), ",", ".")
                Text6(0).Text = f(kr1, 41)
                Text6(1).Text = f(kr1, 42)
                Text6(3).Text = f(kr1, 43)
                Text6(4).Text = f(kr1, 44)
                Text6(5).Text = f(kr1, 45)
                Text6(6).Text = f(kr1, 46)
                Check2.CheckState = f(kr1, 47)
                Check3.CheckState = f(kr1, 48)
            Else
                Text6(2).Text = "1.7"
                Text6(7).Text = "30"
                FirstTextBox.Text = "0"
                SecondTextBox.Text = "4"
                ThirdTextBox.Text = "1.8"
                FourthTextBox.Text = "1.8"
                FifthTextBox.Text = "1.2"
                Text6(0).Text = ""
                Text6(1).Text = ""
                Text6(3).Text = ""
                Text6(4).Text = ""
                Text6(5).Text = ""
                Text6(6).Text = ""
                Check2.CheckState = CheckState.Unchecked
                Check3.CheckState = CheckState.Checked
            End If

            ' Combo1(0) is rebuilt from column 0 of borehole grid rows 1 to Rows − 2, and the
            ' entry equal to skv(kr1) is selected. Without a match nothing stays selected, because
            ' clearing the list resets the selection.
            Combo1(0).Items.Clear()
            skvaj.BoreholeGrid.Col = 0
            Dim ik1 As Short
            For ik1 = 1 To skvaj.BoreholeGrid.Rows - 2
                skvaj.BoreholeGrid.Row = ik1
                Combo1(0).Items.Add(skvaj.BoreholeGrid.Text)
            Next ik1
            If kr1 <> 0 Then

                Dim ik2 As Short
                For ik2 = 1 To Combo1(0).Items.Count
                    If skv(kr1) = VB6.GetItemString(Combo1(0), ik2 - 1) Then
                        Combo1(0).SelectedIndex = ik2 - 1
                        Exit For
                    End If
                Next

            End If

            ' Combo2 lists "Нет" followed by column 1 of DetailGrid1 rows 1 to Rows − 2. Index 0
            ' therefore means no pad, index n means detail row n, and column 65 stores that index.
            ' i_combo2 is 1 only while SelectedIndex is assigned.
            Command19.Text = "Подушка 1"
            Combo2.Items.Clear()
            Combo2.Items.Add("Нет")
            skvaj.DetailGrid1.Col = 1

            Dim ik3 As Short
            For ik3 = 1 To skvaj.DetailGrid1.Rows - 2
                skvaj.DetailGrid1.Row = ik3
                Combo2.Items.Add(skvaj.DetailGrid1.Text)
            Next ik3

            If kr1 <> 0 Then
                i_combo2 = 1
                Combo2.SelectedIndex = f(kr1, 65)
                if21_gp = CShort(f(kr1, 67))
                if11_gp = CShort(f(kr1, 65))
                Text1(18).Text = Format(f(kr1, 66), "0")
                if22_gp = CShort(f(kr1, 68))
                if12_gp = CShort(f(kr1, 66))
                i_combo2 = 0
            Else
                i_combo2 = 1
                Combo2.SelectedIndex = 0
                if21_gp = 0
                if11_gp = 0
                Text1(18).Text = "0"
                if22_gp = 0
                if12_gp = 0
                i_combo2 = 0

            End If

            ' These controls stay disabled while the editor is open and are enabled again in the
            ' closing steps after lab_33.
            JsdhfuMenuItem.Enabled = False
            Label9.Enabled = False
            Command20(0).Enabled = False
            Label10.Enabled = False
            Label13.Enabled = False
            Label14(1).Enabled = False
            Combo3.Enabled = False
            Command20(1).Enabled = False
            Command20(2).Enabled = False

            ' The chosen row's values are staged into frazoga through f_i134 and written back into
            ' the same columns when the row is stored. kr_temp records the source row, or −1 for a
            ' new mark, which takes the fixed defaults below.
            If _selectedIndex > 0 Then
                kr_temp = _selectedIndex
                frazoga = f(_selectedIndex, 19)
                frazogb = f(_selectedIndex, 20)
                frazogad = f(_selectedIndex, 21)
                frazogbd = f(_selectedIndex, 22)

                f_i57 = f(_selectedIndex, 57)
                f_i58 = f(_selectedIndex, 58)
                f_i59 = f(_selectedIndex, 59)
                f_i60 = f(_selectedIndex, 60)
                f_i73 = f(_selectedIndex, 73)
                f_i61 = f(_selectedIndex, 61)
                f_i62 = f(_selectedIndex, 62)
                f_i63 = f(_selectedIndex, 63)
                f_i64 = f(_selectedIndex, 64)
                f_i69 = f(_selectedIndex, 69)

                f_i74 = f(_selectedIndex, 74)
                f_i75 = f(_selectedIndex, 75)
                f_i76 = f(_selectedIndex, 76)
                f_i77 = f(_selectedIndex, 77)
                f_i78 = f(_selectedIndex, 78)
                f_i30 = f(_selectedIndex, 30)

                f_i79 = f(_selectedIndex, 79)
                f_i80 = f(_selectedIndex, 80)

                f_i84 = f(_selectedIndex, 84)
                f_i83 = f(_selectedIndex, 83)

                f_i85 = f(_selectedIndex, 85)
                f_i86 = f(_selectedIndex, 86)
                f_i87 = f(_selectedIndex, 87)
                f_i88 = f(_selectedIndex, 88)

                f_i89 = f(_selectedIndex, 89)
                f_i91 = f(_selectedIndex, 91)

                f_i95 = f(_selectedIndex, 95)
                f_i96 = f(_selectedIndex, 96)
                f_i97 = f(_selectedIndex, 97)
                f_i98 = f(_selectedIndex, 98)

                f_i101 = f(_selectedIndex, 101)
                f_i102 = f(_selectedIndex, 102)
                f_i103 = f(_selectedIndex, 103)

                f_i104 = f(_selectedIndex, 104)
                f_i105 = f(_selectedIndex, 105)
                f_i106 = f(_selectedIndex, 106)
                f_i107 = f(_selectedIndex, 107)
                f_i108 = f(_selectedIndex, 108)
                f_i109 = f(_selectedIndex, 109)
                f_i110 = f(_selectedIndex, 110)
                f_i111 = f(_selectedIndex, 111)
                f_i112 = f(_selectedIndex, 112)
                f_i113 = f(_selectedIndex, 113)
                f_i114 = f(_selectedIndex, 114)
                f_i115 = f(_selectedIndex, 115)

                f_i116 = f(_selectedIndex, 116)
                f_i117 = f(_selectedIndex, 117)
                f_i118 = f(_selectedIndex, 118)

                f_i129 = f(_selectedIndex, 129)
                f_i130 = f(_selectedIndex, 130)
                f_i131 = f(_selectedIndex, 131)
                f_i132 = f(_selectedIndex, 132)
                f_i133 = f(_selectedIndex, 133)
                f_i134 = f(_selectedIndex, 134)
            Else
                kr_temp = -1
                frazoga = 600
                frazogb = 600
                frazogad = 0
                frazogbd = 0

                f_i57 = 300
                f_i58 = 300
                f_i59 = 300
                f_i60 = 400
                f_i73 = 400
                f_i61 = 200
                f_i62 = 0.1
                f_i63 = 0.1
                f_i64 = 20
                f_i69 = 1000

                f_i75 = 0
                f_i76 = 0
                f_i77 = 0
                f_i30 = 0
                ' For a new mark, f_i74 is 1 when CheckedMenuItem is ticked and 0 otherwise.
                If CheckedMenuItem.Checked = True Then
                    f_i74 = 1
                Else
                    f_i74 = 0
                End If

                f_i79 = 80
                f_i80 = 0.003

                f_i84 = 100
                f_i83 = 2.4

                f_i85 = 1.15
                f_i86 = 1.15
                f_i87 = 1.15
                f_i88 = 1.15
                f_i89 = 0
                f_i91 = 12

                f_i95 = 0
                f_i96 = 0

                f_i97 = 1.8
                f_i98 = 1.2

                f_i101 = 20
                f_i102 = 20
                f_i103 = 20

                f_i104 = 0
                f_i105 = 0
                f_i106 = 0
                f_i107 = 0
                f_i108 = 0
                f_i109 = 0
                f_i110 = 0
                f_i111 = 0
                f_i112 = 0
                f_i113 = 0
                f_i114 = 0
                f_i115 = 0

                f_i116 = 0
                f_i117 = 0
                f_i118 = 0

                ' бетон первой марки - текущий в меню "Бетон" (класс, Rb, Rbt, Rb,ser, Rbt,ser, Eb)
                For g As Short = 1 To 16
                    ' When several grade items are ticked, the highest-numbered one wins. With
                    ' none ticked, nrb_129 keeps its earlier value.
                    If GradeMenuItems(g).Checked Then nrb_129 = g
                Next g
                ' The menu captions are read with Val, so a caption that does not start with a
                ' number gives 0.
                nrb_130 = Val(RbLabelItem.Text) : nrb_131 = Val(RbtLabelItem.Text) : nrb_132 = Val(DcsdMenuItem.Text) : nrb_133 = Val(DcreMenuItem.Text) : nrb_134 = Val(ModulusMenuItems(1).Text)
                f_i129 = nrb_129
                f_i130 = nrb_130
                f_i131 = nrb_131
                f_i132 = nrb_132
                f_i133 = nrb_133
                f_i134 = nrb_134
            End If

            InputButtons(1).Enabled = True
            Command11.Visible = True
            Command14.Visible = True
            Label1(0).Visible = True
            Label1(1).Visible = True
            If Frame6.Visible Then Text4.Visible = False Else Text4.Visible = True
            Label2(0).Visible = True
            Label4.Visible = True
            Label5(0).Visible = True
            Label6(0).Visible = True
            Label6(1).Visible = True
            If Not Val(Command11.Text) = 12 Then
                Label3(3).Visible = True
                Label3(4).Visible = True
                Label3(5).Visible = True
                Label3(6).Visible = True
                Label3(7).Visible = True
            End If
            GridFive.Visible = False
            ReportTextBox.Visible = True
            Image3(3).Visible = False
            Image3(4).Visible = False
            Image3(13).Visible = False
            ActionButtons(0).Visible = False
            ConfirmButton.Visible = False
            CancelButton.Visible = False
            If Frame6.Visible Then Label3(12).Visible = False Else Label3(12).Visible = True
            Option1(0).Visible = False
            Option1(1).Visible = False
            Option1(2).Visible = False
            Line1.Visible = False
            Check1(0).Visible = False
            Check1(1).Visible = False
            Check1(2).Visible = False
            Check1(3).Visible = False
            Check1(4).Visible = False

            ' When no row was found, the previous selection is restored and rr_Click runs.
            If _selectedIndex = 0 Then _selectedIndex = kr1 : rr_Click(RecalcMenuItem, New System.EventArgs())

            ' When column 75 is 0, Command20(0) is set to "1". If column 89 starts at 0, both
            ' blocks run: it becomes 1 and Command3_Click runs, then it becomes 0 and
            ' Command3_Click runs again. If it starts at 1, only the second block runs. Either way
            ' column 89 ends at 0, and _command3Flag is 1 only during these calls.
            If _selectedIndex > 0 Then
                If f(_selectedIndex, 75) = 0 Then
                    Command20(0).Text = "1"

                    If f(_selectedIndex, 89) = 0 Then
                        f(_selectedIndex, 89) = 1
                        _command3Flag = 1
                        Command3_Click(Command3(2), New System.EventArgs())
                        _command3Flag = 0
                    End If

                    If f(_selectedIndex, 89) = 1 Then
                        f(_selectedIndex, 89) = 0
                        _command3Flag = 1
                        Command3_Click(Command3(2), New System.EventArgs())
                        _command3Flag = 0
                    End If

                End If
            End If

            Exit Sub

        End If

        ' Storing an existing row first resets its cached results. Columns 11 to 14 become −30000,
        ' igemp(,1) becomes −1, sfm(,2 to 6) are emptied, and columns 70 to 72 are zeroed.
        If _selectedIndex <> 0 Then

            f(_selectedIndex, 11) = -30000
            f(_selectedIndex, 12) = -30000
            f(_selectedIndex, 13) = -30000
            f(_selectedIndex, 14) = -30000

            igemp(_selectedIndex, 1) = -1

            sfm(_selectedIndex, 2) = ""
            sfm(_selectedIndex, 3) = ""
            sfm(_selectedIndex, 4) = ""
            sfm(_selectedIndex, 5) = ""
            sfm(_selectedIndex, 6) = ""

            f(_selectedIndex, 70) = 0
            f(_selectedIndex, 71) = 0
            f(_selectedIndex, 72) = 0


            ' The same reset spreads to neighbouring rows with the entered name, first upward
            ' until the name differs, then downward. For example, rows 4, 5 and 6 with one name
            ' and row 5 selected clear row 4, stop at row 3, then clear row 6 and stop at row 7.
            ' Row 1 starts with the downward pass, and a lone row 1 with kk = 1 skips both.
            Dim i_p As Short = _selectedIndex - 1
            If i_p = 0 Then
                i_p = _selectedIndex + 1
                If i_p > kk Then GoTo lb_1
                GoTo lb_2
            End If
XSXS:
            If i_p >= 1 Then
                If sname(i_p) = Text1(0).Text Then
                    igemp(i_p, 1) = -1
                    sfm(i_p, 2) = ""
                    sfm(i_p, 3) = ""
                    sfm(i_p, 4) = ""
                    sfm(i_p, 5) = ""
                    sfm(i_p, 6) = ""
                    f(i_p, 11) = -30000
                    f(i_p, 12) = -30000
                    f(i_p, 13) = -30000
                    f(i_p, 14) = -30000
                    f(i_p, 70) = 0
                    f(i_p, 71) = 0
                    f(i_p, 72) = 0
                    i_p = i_p - 1
                    If i_p > 0 Then GoTo XSXS
                End If
            End If
            i_p = _selectedIndex + 1
            If i_p = kk + 1 Then GoTo lb_1
lb_2:
            If i_p <= kk Then
                If sname(i_p) = Text1(0).Text Then
                    igemp(i_p, 1) = -1
                    sfm(i_p, 2) = ""
                    sfm(i_p, 3) = ""
                    sfm(i_p, 4) = ""
                    sfm(i_p, 5) = ""
                    sfm(i_p, 6) = ""
                    f(i_p, 11) = -30000
                    f(i_p, 12) = -30000
                    f(i_p, 13) = -30000
                    f(i_p, 14) = -30000
                    f(i_p, 70) = 0
                    f(i_p, 71) = 0
                    f(i_p, 72) = 0
                    i_p = i_p + 1
                    If i_p <= kk Then GoTo lb_2
                End If
            End If

        End If

lb_1:

        ' With no reused row, the entry becomes row kk + 1 with column 30 zeroed; kk itself is
        ' raised only in the closing steps.
        If _selectedIndex = 0 Then
            _selectedIndex = kk + 1

            f(_selectedIndex, 30) = 0
        End If

        sname(_selectedIndex) = Text1(0).Text

        ' rasr runs only when Text1(3) has a slash, its first field is nonzero and Text4 exceeds
        ' 1.
        If InStr(1, Text1(3).Text, "/") = 0 Or Val(Text1(3).Text) = 0 Or Val(Text4.Text) <= 1 Then GoTo lab11

        rasr()

lab11:

        ' When Command20(0) reads "1", the minimum size in each direction is the column size plus
        ' twice its offset, both divided by 1000. For example, 600 and 0 give 0.6, so a Text1(2)
        ' of 0.5 is raised to "0.6" after a notice. The following substitution keeps a dot if
        ' Format produced a comma.
        If Command20(0).Text = "1" Then
            If Val(Text1(2).Text) < frazoga / 1000 + frazogad * 2 / 1000 Then
                irt = MsgBox("Значение минимального размера по 'А' меньше размера подколонника (с учетом смещения). Принят размер " & Format(frazoga / 1000 + frazogad * 2 / 1000, "0.0##") & "м", MsgBoxStyle.Exclamation, "Ввод данных")
                Text1(2).Text = Format(frazoga / 1000 + frazogad * 2 / 1000, "0.0##")

                ss3 = Text1(2).Text
                Dim i_temp_sasd As Short = InStr(1, ss3, ",", CompareMethod.Text)
                If i_temp_sasd > 0 Then
                    ss3 = VB.Left(ss3, i_temp_sasd - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp_sasd)
                    Text1(2).Text = ss3
                End If

            End If
            If Val(Text1(1).Text) < frazogb / 1000 + frazogbd * 2 / 1000 Then
                irt = MsgBox("Значение минимального размера по 'B' меньше размера подколонника (с учетом смещения). Принят размер " & Format(frazogb / 1000 + frazogbd * 2 / 1000, "0.0##") & "м", MsgBoxStyle.Exclamation, "Ввод данных")
                Text1(1).Text = Format(frazogb / 1000 + frazogbd * 2 / 1000, "0.0##")
                ss3 = Text1(1).Text
                Dim i_temp_e As Short = InStr(1, ss3, ",", CompareMethod.Text)
                If i_temp_e > 0 Then
                    ss3 = VB.Left(ss3, i_temp_e - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp_e)
                    Text1(1).Text = ss3
                End If
            End If
        Else

            ' Otherwise "b" in Command20(0) skips the A check and "a" skips the B check. Each
            ' check adds column 76 (for A) or column 77 (for B) divided by 1000, and allows 0.0001
            ' for rounding. For example, 600, 0 and 900 require an A of at least 1.5.
            If Command20(0).Text = "b" Then GoTo lb_a2

            If 0.0001 + Val(Text1(2).Text) >= frazoga / 1000 + frazogad * 2 / 1000 + f(_selectedIndex, 76) / 1000 Then GoTo lb_a2

            irt = MsgBox("Значение минимального размера по 'А' меньше размера подколонника плюс расстояние по осям Ап (с учетом смещения). Принят размер " & Format(frazoga / 1000 + frazogad * 2 / 1000 + f(_selectedIndex, 76) / 1000, "0.0##") & "м", MsgBoxStyle.Exclamation, "Ввод данных")
            Text1(2).Text = Format(frazoga / 1000 + frazogad * 2 / 1000 + f(_selectedIndex, 76) / 1000, "0.0##")

            ss3 = Text1(2).Text
            Dim i_temp_s As Short = InStr(1, ss3, ",", CompareMethod.Text)
            If i_temp_s > 0 Then
                ss3 = VB.Left(ss3, i_temp_s - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp_s)
                Text1(2).Text = ss3
            End If

lb_a2:
            If Command20(0).Text = "a" Then GoTo lb_a3

            If 0.0001 + Val(Text1(1).Text) >= frazogb / 1000 + frazogbd * 2 / 1000 + f(_selectedIndex, 77) / 1000 Then GoTo lb_a3

            irt = MsgBox("Значение минимального размера по 'B' меньше размера подколонника плюс расстояние по осям Вп (с учетом смещения). Принят размер " & Format(frazogb / 1000 + frazogbd * 2 / 1000 + f(_selectedIndex, 77) / 1000, "0.0##") & "м", MsgBoxStyle.Exclamation, "Ввод данных")
            Text1(1).Text = Format(frazogb / 1000 + frazogbd * 2 / 1000 + f(_selectedIndex, 77) / 1000, "0.0##")

            ss3 = Text1(1).Text
            Dim i_temp_s1 As Short = InStr(1, ss3, ",", CompareMethod.Text)
            If i_temp_s1 > 0 Then
                ss3 = VB.Left(ss3, i_temp_s1 - 1) & "." & VB.Right(ss3, Len(ss3) - i_temp_s1)
                Text1(1).Text = ss3
            End If

lb_a3:
        End If
lb_a4:
        ' Loads are converted back to т units before storing. Val stores only the first slash
        ' field of Text1(3) and of Text1(4) in columns 3 and 4.
        If Label34(1).Text <> "т, тм" Then ConvertLoadsToT()
        For i = 1 To 10
            f(_selectedIndex, i) = Val(Text1(i).Text)
        Next i

        ' When column 89 is 1, column 2 takes the value of column 1.
        If f(_selectedIndex, 89) = 1 Then f(_selectedIndex, 2) = f(_selectedIndex, 1)

        For i = 12 To 16
            f(_selectedIndex, i + 13) = Val(Text1(i).Text)
        Next i

        f(_selectedIndex, 38) = Val(Text1(17).Text)

        f(_selectedIndex, 39) = Val(Text6(2).Text)
        f(_selectedIndex, 40) = Val(Text6(7).Text)

        f(_selectedIndex, 92) = Val(FirstTextBox.Text)
        f(_selectedIndex, 93) = Val(SecondTextBox.Text)
        f(_selectedIndex, 94) = Val(ThirdTextBox.Text)
        f(_selectedIndex, 97) = Val(FourthTextBox.Text)
        f(_selectedIndex, 98) = Val(FifthTextBox.Text)

        f(_selectedIndex, 41) = Val(Text6(0).Text)
        f(_selectedIndex, 42) = Val(Text6(1).Text)
        f(_selectedIndex, 43) = Val(Text6(3).Text)
        f(_selectedIndex, 44) = Val(Text6(4).Text)
        f(_selectedIndex, 45) = Val(Text6(5).Text)
        f(_selectedIndex, 46) = Val(Text6(6).Text)

        f(_selectedIndex, 47) = Check2.CheckState
        f(_selectedIndex, 48) = Check3.CheckState

        f(_selectedIndex, 15) = Val(Text1(11).Text)

        f(_selectedIndex, 19) = frazoga
        f(_selectedIndex, 20) = frazogb
        f(_selectedIndex, 21) = frazogad
        f(_selectedIndex, 22) = frazogbd

        f(_selectedIndex, 57) = f_i57
        f(_selectedIndex, 58) = f_i58
        f(_selectedIndex, 59) = f_i59
        f(_selectedIndex, 60) = f_i60
        f(_selectedIndex, 73) = f_i73
        f(_selectedIndex, 61) = f_i61
        f(_selectedIndex, 62) = f_i62
        f(_selectedIndex, 63) = f_i63
        f(_selectedIndex, 64) = f_i64
        f(_selectedIndex, 69) = f_i69

        f(_selectedIndex, 74) = f_i74
        f(_selectedIndex, 75) = f_i75
        f(_selectedIndex, 76) = f_i76
        f(_selectedIndex, 77) = f_i77
        f(_selectedIndex, 78) = f_i78
        f(_selectedIndex, 79) = f_i79
        f(_selectedIndex, 80) = f_i80

        ' Column 81 is written only when Combo3 has a selection, so a SelectedIndex of −1 keeps
        ' the old value.
        If Combo3.SelectedIndex >= 0 Then f(_selectedIndex, 81) = Combo3.SelectedIndex

        f(_selectedIndex, 30) = f_i30

        f(_selectedIndex, 83) = f_i83
        f(_selectedIndex, 84) = f_i84

        f(_selectedIndex, 85) = f_i85
        f(_selectedIndex, 86) = f_i86
        f(_selectedIndex, 87) = f_i87
        f(_selectedIndex, 88) = f_i88

        f(_selectedIndex, 91) = f_i91

        f(_selectedIndex, 95) = f_i95
        f(_selectedIndex, 96) = f_i96

        f(_selectedIndex, 101) = f_i101
        f(_selectedIndex, 102) = f_i102
        f(_selectedIndex, 103) = f_i103

        f(_selectedIndex, 104) = f_i104
        f(_selectedIndex, 105) = f_i105
        f(_selectedIndex, 106) = f_i106
        f(_selectedIndex, 107) = f_i107
        f(_selectedIndex, 108) = f_i108
        f(_selectedIndex, 109) = f_i109
        f(_selectedIndex, 110) = f_i110
        f(_selectedIndex, 111) = f_i111
        f(_selectedIndex, 112) = f_i112
        f(_selectedIndex, 113) = f_i113
        f(_selectedIndex, 114) = f_i114
        f(_selectedIndex, 115) = f_i115

        f(_selectedIndex, 116) = f_i116
        f(_selectedIndex, 117) = f_i117
        f(_selectedIndex, 118) = f_i118

        f(_selectedIndex, 122) = 0

        ' Columns 127 and 128 come from the source row kr_temp, or 1.15 for a new mark.
        If kr_temp <> -1 Then
            f(_selectedIndex, 127) = f(kr_temp, 127)
        Else
            f(_selectedIndex, 127) = 1.15
        End If

        If kr_temp <> -1 Then
            f(_selectedIndex, 128) = f(kr_temp, 128)
        Else
            f(_selectedIndex, 128) = 1.15
        End If

        f(_selectedIndex, 129) = f_i129
        f(_selectedIndex, 130) = f_i130
        f(_selectedIndex, 131) = f_i131
        f(_selectedIndex, 132) = f_i132
        f(_selectedIndex, 133) = f_i133
        f(_selectedIndex, 134) = f_i134

        ' sgem columns 1 to 7 are copied from the row selected before the press, which carries
        ' them over when the entry is stored as a new row.
        If kr1 <> 0 Then
            For i1 = 1 To 7
                sgem(_selectedIndex, i1) = sgem(kr1, i1)
            Next i1
        End If
        ltip(_selectedIndex) = Val(Text4.Text)

        ' Text1(3) gets a second slash when it has only one, so the scans below always find a last
        ' and a middle field. For example, "1.5/2.0" becomes "1.5/2.0/", giving column 82 = 0 and
        ' column 16 = 2.0. Text without any slash becomes "1.5/", and both columns get 0.
        i1 = InStr(1, Text1(3).Text, "/")
        If i1 < 0 Then GoTo lab100

        i1 = InStr(i1 + 1, Text1(3).Text, "/")
        If i1 = 0 Then
            Text1(3).Text = Text1(3).Text & "/"
        End If

lab100:
        ss2 = ""
        ss3 = ""
        ' Characters are collected from the right until a slash. If none is found, ss2 is set to a
        ' space so Val gives 0 instead of reading the whole text. i2 keeps the slash position for
        ' the next scan.
        For i1 = Len(Text1(3).Text) To 1 Step -1
            ss3 = Mid(Text1(3).Text, i1, 1)
            If ss3 = "/" Then

                Exit For
            End If
            ss2 = ss3 & ss2
        Next i1

        i2 = i1

        If ss3 <> "/" Then ss2 = " "

        f(_selectedIndex, 82) = Val(ss2)

        ss2 = ""
        ss3 = ""
        ' The second scan starts just left of that slash and reads the middle field into column
        ' 16.
        For i1 = i2 - 1 To 1 Step -1
            ss3 = Mid(Text1(3).Text, i1, 1)
            If ss3 = "/" Then

                Exit For
            End If
            ss2 = ss3 & ss2
        Next i1

        If ss3 <> "/" Then ss2 = " "

        f(_selectedIndex, 16) = Val(ss2)

        ss2 = ""
        ss3 = ""
        ' Text1(4) gives its last field to column 34; without a slash column 34 gets 0, while
        ' column 4 already holds the first field.
        For i1 = Len(Text1(4).Text) To 1 Step -1
            ss3 = Mid(Text1(4).Text, i1, 1)
            If ss3 = "/" Then

                Exit For
            End If
            ss2 = ss3 & ss2
        Next i1

        If ss3 <> "/" Then ss2 = " "

        f(_selectedIndex, 34) = Val(ss2)

        ' Column 37 stores the type as Command11 minus one, and column 56 is always set to 2.
        f(_selectedIndex, 37) = Val(Command11.Text) - 1

        f(_selectedIndex, 56) = 2

        ' Column 35 is 0 only for "Сейсмика (нет)", and column 36 is 0 only for "R по скважине".
        If Command4.Text = "Сейсмика (нет)" Then
            f(_selectedIndex, 35) = 0
        Else
            f(_selectedIndex, 35) = 1
        End If

        If Command16.Text = "R по скважине" Then
            f(_selectedIndex, 36) = 0
        Else
            f(_selectedIndex, 36) = 1
        End If

        f(_selectedIndex, 17) = _checkIndex
        f(_selectedIndex, 18) = kmnu

        ' The borehole name and pad settings are written only in the borehole layout, so a given-R
        ' mark keeps its earlier values in these columns.
        If Frame6.Visible Then
            skv(_selectedIndex) = Combo1(0).Text
            f(_selectedIndex, 65) = if11_gp
            f(_selectedIndex, 66) = if12_gp
            f(_selectedIndex, 67) = if21_gp
            f(_selectedIndex, 68) = if22_gp
        End If

        _loadTable(_selectedIndex, 1) = _scaleFactorA
        _loadTable(_selectedIndex, 2) = _scaleFactorB
        _loadTable(_selectedIndex, 3) = _hollowRatioA
        _loadTable(_selectedIndex, 4) = _scaleFactorC
        _loadTable(_selectedIndex, 5) = _hollowRatioB
        _loadTable(_selectedIndex, 6) = _edgeOffsetA
        _loadTable(_selectedIndex, 7) = _edgeOffsetB

' Index 1 also arrives here. With unapplied extra loads (isoh_ = 1) and a selected row, the
' handler only warns and returns, leaving the editor open.
lab1:

        If isoh_ = 1 And _selectedIndex > 0 And Index = 1 Then MsgBox("Были внесены изменения в дополнительные нагрузки - нажмите кнопку Применить.", MsgBoxStyle.Exclamation, "Редактирование данных") : Exit Sub

        ' Column 96 follows polez.chb1 to chb4, with the last ticked box winning, and becomes 0
        ' when none is ticked. These writes are skipped only when b_polez and b_polez_red are True
        ' and b_sohr is False, since And binds before Or. A nonzero column 96 sets column 49 to 1.
        If _selectedIndex > 0 Then
            f(_selectedIndex, 49) = 0
            If polez.chb1.Checked And (Not b_polez Or b_polez And Not b_polez_red Or b_polez And b_polez_red And b_sohr) Then f(_selectedIndex, 96) = 1
            If polez.chb2.Checked And (Not b_polez Or b_polez And Not b_polez_red Or b_polez And b_polez_red And b_sohr) Then f(_selectedIndex, 96) = 2
            If polez.chb3.Checked And (Not b_polez Or b_polez And Not b_polez_red Or b_polez And b_polez_red And b_sohr) Then f(_selectedIndex, 96) = 3
            If polez.chb4.Checked And (Not b_polez Or b_polez And Not b_polez_red Or b_polez And b_polez_red And b_sohr) Then f(_selectedIndex, 96) = 4
            If Not polez.chb4.Checked And Not polez.chb3.Checked And Not polez.chb2.Checked And Not polez.chb1.Checked And (Not b_polez Or b_polez And Not b_polez_red Or b_polez And b_polez_red And b_sohr) Then f(_selectedIndex, 96) = 0
            If f(_selectedIndex, 96) <> 0 Then f(_selectedIndex, 49) = 1 : GoTo lab_rrt
            ' Otherwise the polez.MS2 rows whose column 6 equals the mark name decide. A second
            ' such row, or a column 7 or 8 other than "0000", sets column 49 to 1. The column is
            ' reset to 6 before the next row is read.
            If polez.MS2.Rows > 1 Then
                polez.MS2.Col = 6
                Dim i5 As Short = 0
                For i1 = 1 To polez.MS2.Rows - 1
                    polez.MS2.Row = i1
                    If Text1(0).Text = polez.MS2.Text Then
                        i5 = i5 + 1
                        If i5 = 2 Then f(_selectedIndex, 49) = 1 : GoTo lab_rrt
                        polez.MS2.Col = 7
                        If polez.MS2.Text <> "0000" Then f(_selectedIndex, 49) = 1 : GoTo lab_rrt
                        polez.MS2.Col = 8
                        If polez.MS2.Text <> "0000" Then f(_selectedIndex, 49) = 1 : GoTo lab_rrt
                        polez.MS2.Col = 6
                    End If
                Next i1
            End If
        End If

        ' Column 55 is set from polez.Check7 when column 49 was set or isoh_ is nonzero; otherwise
        ' it keeps its value.
        If isoh_ = 0 Then GoTo lb_niiznn

lab_rrt:

        If polez.Check7.CheckState = CheckState.Checked Then
            f(_selectedIndex, 55) = 1
        Else
            f(_selectedIndex, 55) = 0
        End If

lb_niiznn:

lab_33:
        ' Closing steps: isoh_ is cleared, rfrefe_Click runs, the disabled controls are enabled
        ' again, the editor fields are hidden and the Text6 and FirstTextBox fields become
        ' read-only.
        isoh_ = 0

        rfrefe_Click(rfrefe, New System.EventArgs())
        JsdhfuMenuItem.Enabled = True
        Label9.Enabled = True
        Command20(0).Enabled = True
        Label10.Enabled = True
        Label13.Enabled = True
        Label14(1).Enabled = True
        Combo3.Enabled = True
        Command20(1).Enabled = True
        Command20(2).Enabled = True

        For i = 1 To 17
            Text1(i).Visible = False
        Next i

        MenuItem23.Enabled = True

        Label34(1).Visible = False
        Command4.Visible = False
        Command16.Visible = False
        Button4.Visible = True

        Combo1(0).Visible = False
        Command19.Visible = False
        Combo2.Visible = False
        Text1(18).Visible = False
        Label6(2).Visible = False
        Label6(3).Visible = False

        Command6.Enabled = True
        InputButtons(1).Enabled = False
        Button5.Visible = False
        Command11.Visible = False
        Command14.Visible = False
        Label1(0).Visible = False
        Label1(1).Visible = False
        Text4.Visible = False
        Label2(0).Visible = False
        Label4.Visible = False
        Label5(0).Visible = False
        Label6(0).Visible = False
        Label6(1).Visible = False
        Label3(5).Visible = False
        Label3(4).Visible = False
        Label3(6).Visible = False
        Label3(3).Visible = False
        Label3(7).Visible = False
        Label3(12).Visible = False

        Text6(2).ReadOnly = True
        Text6(7).ReadOnly = True
        FirstTextBox.ReadOnly = True
        Check2.Enabled = False
        Frame9.Enabled = False
        Frame11.Enabled = False

        ' For Index 1, pocaz runs when a row is selected, FlexGrid is enabled again, and the
        ' handler returns without the recount and scroll updates.
        If _selectedIndex > 0 Then If Index = 1 Then pocaz()
        If Index = 1 Then
            FlexGrid.Enabled = True
            GoTo lab_wwsss
        End If

        ' A row stored at kk + 1 raises kk by one. chod1 runs only with Check5 ticked and a row
        ' beyond the first.
        If kk = _selectedIndex - 1 Then kk = _selectedIndex

        If _selectedIndex > 1 And Check5.CheckState = CheckState.Checked Then chod1()

        If _selectedIndex > _scrollIndex + 16 Or _selectedIndex < _scrollIndex Then
            _scrollIndex = _selectedIndex
            If _scrollIndex > 2984 Then _scrollIndex = 2984
        End If
        Frame1.Text = "Схема \ Разложение \ Количество позиций - " & Str(kk)
        If _selectedIndex <> 0 Then
            Label9.Text = "Подколонник :" & vbCrLf & Str(f(_selectedIndex, 19)) & " x" & Str(f(_selectedIndex, 20))
            Label10.Text = "Смещение :" & vbCrLf & Str(f(_selectedIndex, 21)) & " x" & Str(f(_selectedIndex, 22))
            Label13.Text = "Пластина :" & vbCrLf & Str(f(_selectedIndex, 23)) & " x" & Str(f(_selectedIndex, 24))
        Else
            Label9.Text = "Подколонник :"
            Label10.Text = "Смещение :"
            Label13.Text = "Пластина :"
        End If

        ' The scroll bar's Maximum is kk + 16 with a LargeChange of 17. A Windows Forms scroll bar
        ' lets the user reach at most Maximum − LargeChange + 1, which is kk. For example, kk = 50
        ' gives Maximum 66 and a top value of 50; an empty list uses Minimum 0.
        If kk <> 0 Then
            MarkScrollBar.Minimum = 1
        Else
            MarkScrollBar.Minimum = 0
        End If

        MarkScrollBar.Maximum = kk + 16
        MarkScrollBar.LargeChange = 17
        MarkScrollBar.Value = _scrollIndex
        ' After the scroll state is set, rr_Click, chdb, chod and pocaz run in that order.
        rr_Click(RecalcMenuItem, New System.EventArgs())

        chdb()

        chod()

        pocaz()


lab_wwsss:
        Exit Sub

    End Sub

End Class
