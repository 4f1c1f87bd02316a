' Handles clicks on the foundation form's labels for load units, pedestal size and pedestal
' offset, plus a mouse-leave colour reset. The unit toggle rewrites the load boxes Text1(5) to
' Text1(9) between t/tm and kN/kNm through two conversion helpers. The size and offset handlers
' work on the entries of f, igemp and _loadTable indexed by _selectedIndex. They read values with
' InputBox, swap a decimal comma for a dot before Val, validate the value and write it back, mark
' the stored results stale, refresh the labels and call chod. When the pedestal no longer fits,
' they widen the footing minimum sizes and recalculate through Co6_Click, and other entries with
' the same sname are updated alongside the selected one.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports OpenTK
Imports OpenTK.Graphics.OpenGL
Imports Fund.My.Resources

Partial Friend Class Fund
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Label34 is a control array: Index 0 only shows the help message about adding load
    ''' combinations, and Index 1 toggles the unit caption and converts the five load boxes. The
    ''' caption text is the only state here, since its current value decides the direction of
    ''' conversion, so the caption and the numbers must always change together.
    ''' </summary>
    Private Sub Label34_Click(eventSender As Object, eventArgs As EventArgs) Handles Label34.Click
        Dim Index As Short = Label34.GetIndex(eventSender)
        Dim yy As Short

        If Index = 0 Then MsgBox("Если указанная марка фундамента уже представлена в списке, то при включении опции КОМБИ по указанной марке программа будет добавлять дополнительную комбинацию нагрузок при редактировании данных по марке. Вы можете также загрузить нагрузки из текстового файла (более подробно смотрите помощь по работе с программой).", MsgBoxStyle.Information, "Ввод новой комбинации нагрузок на фундамент")

        If Index = 1 Then
            If Label34(1).Text = "т, тм" Then
                Label34(1).Text = "кН, кНм"
                ConvertLoadsToKn()
                ' FromOle reads &HFFFF00 in BGR order and yields cyan for kN mode, while t mode
                ' uses Lime; colouring happens only when b_color_inetrface is set.
                If b_color_inetrface = True Then
                    For yy = 5 To 9
                        Text1(yy).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF00)
                    Next
                    Label34(1).BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF00) 'голубой
                End If
            Else
                Label34(1).Text = "т, тм"
                ConvertLoadsToT()
                If b_color_inetrface = True Then
                    For yy = 5 To 9
                        Text1(yy).BackColor = Color.Lime
                    Next
                    Label34(1).BackColor = Color.Lime
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Multiplies each of Text1(5) to Text1(9) by 9.806652, turning tonne-force values into kN.
    ''' Example: 10 becomes 98.06652, which "0.0#" prints as 98.07. Val reads only a dot as the
    ''' decimal separator, so a typed comma is swapped first; otherwise "0,3" would read as 0.
    ''' </summary>
    Private Sub ConvertLoadsToKn()
        Dim yy As Short
        Dim st As String
        Dim z As Short

        For yy = 5 To 9
            st = Text1(yy).Text
            z = InStr(1, st, ",", CompareMethod.Text)
            If z > 0 Then st = VB.Left(st, z - 1) & "." & VB.Right(st, Len(st) - z) 'изменяем , на . (например, 0,3 на 0.3)
            Text1(yy).Text = Format(Val(st) * 9.806652, "0.0#") 'с выводом без округления
            ' Format follows the current culture and may write a comma again, so the result is
            ' turned back to a dot so that later Val calls read it correctly.
            st = Text1(yy).Text
            z = InStr(1, st, ",", CompareMethod.Text)
            If z > 0 Then
                st = VB.Left(st, z - 1) & "." & VB.Right(st, Len(st) - z)
                Text1(yy).Text = st
            End If
        Next yy
    End Sub

    ''' <summary>
    ''' Inverse of ConvertLoadsToKn: divides by the same factor and keeps up to three decimals.
    ''' Example: 98.07 / 9.806652 is about 10.0004, which "0.0##" prints as 10.0, so a round trip
    ''' returns the starting value within the printed precision.
    ''' </summary>
    Private Sub ConvertLoadsToT()
        Dim yy As Short
        Dim st As String
        Dim z As Short

        For yy = 5 To 9
            st = Text1(yy).Text
            z = InStr(1, st, ",", CompareMethod.Text)
            If z > 0 Then st = VB.Left(st, z - 1) & "." & VB.Right(st, Len(st) - z) 'изменяем , на . (например, 0,3 на 0.3)
            Text1(yy).Text = Format(Val(st) / 9.806652, "0.0##") 'с выводом без округления
            st = Text1(yy).Text
            z = InStr(1, st, ",", CompareMethod.Text)
            If z > 0 Then
                st = VB.Left(st, z - 1) & "." & VB.Right(st, Len(st) - z)
                Text1(yy).Text = st
            End If
        Next yy
    End Sub


    ''' <summary>
    ''' Asks for the pedestal size of the selected mark, stores it, then checks that the footing
    ''' minimum sizes still enclose it. _selectedIndex must be positive, otherwise the handler only
    ''' beeps; when f(_selectedIndex, 122) is 1, zamoroz is called and nothing is edited here.
    ''' </summary>
    Private Sub Label9_Click(eventSender As Object, eventArgs As EventArgs) Handles Label9.Click
        Dim a1 As String
        Dim a2 As String
        Dim reply As Short
        Dim yy As Short
        Dim z As Short

        If _selectedIndex <= 0 Then
            Beep()
            Exit Sub
        End If

        'восстангавливаем переменную настроек
        sys9 = sys8

        If _selectedIndex <> 0 Then
            If f(_selectedIndex, 122) = 1 Then
                zamoroz()
                Exit Sub
            End If
        End If

        ' When column 89 is 1, only a diameter is asked for: a1 stays unfilled and a2 is later
        ' written to both columns 19 and 20. An empty or zero answer jumps to e803, which
        ' refreshes the labels and re-runs the footing checks with the unchanged values.
        If f(_selectedIndex, 89) = 1 Then 'круглый подколонник
            a2 = InputBox("Задайте диаметр подколонника d, мм", "Размеры подколонника", Str(f(_selectedIndex, 20)))
            If a2 = "" Or Val(a2) = 0 Then GoTo e803
            z = InStr(1, a2, ",", CompareMethod.Text)
            If z > 0 Then a2 = VB.Left(a2, z - 1) & "." & VB.Right(a2, Len(a2) - z) 'изменяем , на . (например, 0,3 на 0.3)
            ' Values above 99999 mm are rejected after the question box. The answer in reply is
            ' not used, so any button leads to the same path.
            If Val(a2) > 99999 Then
                reply = MsgBox("Не много ли ?", MsgBoxStyle.Question, "Размеры подколонника")
                GoTo e803
            End If
        Else
            ' In the rectangular case, an empty or zero A size leaves the handler at once, while a
            ' rejected B size still goes through e803.
            a1 = InputBox("Задайте размер подколонника вдоль стороны А, мм", "Размеры подколонника", Str(f(_selectedIndex, 19)))
            If a1 = "" Or Val(a1) = 0 Then Exit Sub
            z = InStr(1, a1, ",", CompareMethod.Text)
            If z > 0 Then a1 = VB.Left(a1, z - 1) & "." & VB.Right(a1, Len(a1) - z) 'изменяем , на . (например, 0,3 на 0.3)
            If Val(a1) > 99999 Then
                reply = MsgBox("Не много ли ?", MsgBoxStyle.Question, "Размеры подколонника")
                Exit Sub
            End If

            a2 = InputBox("Задайте размер подколонника вдоль стороны В, мм", "Размеры подколонника", Str(f(_selectedIndex, 20)))
            If a2 = "" Or Val(a2) = 0 Then GoTo e803
            z = InStr(1, a2, ",", CompareMethod.Text)
            If z > 0 Then a2 = VB.Left(a2, z - 1) & "." & VB.Right(a2, Len(a2) - z) 'изменяем , на . (например, 0,3 на 0.3)
            If Val(a2) > 99999 Then
                reply = MsgBox("Не много ли ?", MsgBoxStyle.Question, "Размеры подколонника")
                GoTo e803
            End If

            ' When column 49 is 1, an offset (columns 21 and 22) larger than half the new pedestal
            ' plus 0.1 is allowed only if the mark has no extra qп loads. The check walks the rows
            ' of polez.MS2, comparing column 6 with sname, and a "1" in column 7 of a matching row
            ' blocks the change. Column 6 is selected again after each match so that the next
            ' row's name is read.
            If f(_selectedIndex, 49) = 1 Then 'учитывать размер подколонника при проверке эксцентриситета
                If Val(a1) / 2 + 0.1 < f(_selectedIndex, 21) Or Val(a2) / 2 + 0.1 < f(_selectedIndex, 22) Then
                    'проверяем есть ли у фундамента доп. полезные нагрузки qп1...qп4
                    polez.MS2.Col() = 6
                    For yy = 1 To polez.MS2.Rows() - 1
                        polez.MS2.Row = yy
                        If sname(_selectedIndex) = polez.MS2.Text Then
                            polez.MS2.Col() = 7
                            If InStr(1, polez.MS2.Text, "1") >= 1 Then
                                MsgBox("При смещении подколонника за ось симметрии подошвы фундамента учет нагрузок от полезных нагрузок qп1...qп4 недоступен. Необходимо перезадать смещение подколонника или отключить дополнительные полезные нагрузки qп1...qп4.", MsgBoxStyle.Information, "Смещение подколонника")
                                Exit Sub
                            End If
                            polez.MS2.Col() = 6
                        End If
                    Next yy
                End If
            End If


            ' Command20(0).Text selects which pedestal spacings apply: "a" uses column 76 along A,
            ' "b" uses column 77 along B, and "4" uses both. The spacing between pedestal axes
            ' must exceed the pedestal face; for example, a1 = 600 needs column 76 above 600.
            If Command20(0).Text = "a" Or Command20(0).Text = "4" Then
                If f(_selectedIndex, 76) <= Val(a1) Then
                    MsgBox("Совмещение подколонников. Расстояние по осям подколонников Ап должно быть больше размера грани подколонника.", MsgBoxStyle.Exclamation, "Подколонники")
                    Exit Sub
                End If
            End If
            If Command20(0).Text = "b" Or Command20(0).Text = "4" Then
                If f(_selectedIndex, 77) <= Val(a2) Then
                    MsgBox("Совмещение подколонников. Расстояние по осям подколонников Bп должно быть больше размера грани подколонника.", MsgBoxStyle.Exclamation, "Подколонники")
                    Exit Sub
                End If
            End If
        End If

        ' For a round pedestal, both columns 19 and 20 receive the diameter, so the later checks
        ' on 19 and 20 need no separate case. Int drops the fraction, so whole millimetres are
        ' stored.
        If f(_selectedIndex, 89) = 0 Then f(_selectedIndex, 19) = Int(Val(a1))
        If f(_selectedIndex, 89) = 1 Then f(_selectedIndex, 19) = Int(Val(a2)) 'круглый подколонник

        ' Setting columns 13 and 14 to -30000 and igemp(.., 1) to -1 marks this entry's stored
        ' results as stale. When Text1(1) is hidden, the same marks are set below on every other
        ' entry with the same sname.
        f(_selectedIndex, 13) = -30000
        f(_selectedIndex, 14) = -30000
        igemp(_selectedIndex, 1) = -1 'признак необходимости воспользоваться клавишей Enter по текущей марки для пересчета паспорта (-1)
        f(_selectedIndex, 20) = Int(Val(a2))

        ' The selected entry itself is skipped through e82, and pocaz is called once after the
        ' loop.
        If Text1(1).Visible = False Then
            For yy = 1 To kk
                If yy = _selectedIndex Then GoTo e82
                If sname(yy) = sname(_selectedIndex) Then
                    f(yy, 13) = -30000
                    f(yy, 14) = -30000
                    igemp(yy, 1) = -1 'признак необходимости воспользоваться клавишей Enter по текущей марки для пересчета паспорта (-1)
                End If
e82:
            Next yy
            pocaz()
        End If

' e803 is also the target for rejected input, so everything from here on runs even when no new
' size was stored.
e803:
        If _selectedIndex <> 0 Then
            If f(_selectedIndex, 89) = 0 Then Label9.Text = "Подколонник:" & vbCrLf & Str(f(_selectedIndex, 19)) & " x" & Str(f(_selectedIndex, 20))
            If f(_selectedIndex, 89) = 1 Then Label9.Text = "Подколонник: d = " & Str(f(_selectedIndex, 20)) 'круглый подколонник
        Else
            Label9.Text = "Подколонник:"
        End If

        chod()

        ' With Command20(0).Text = "1", each footing side must hold half the pedestal plus its
        ' offset on each side of the centre: column 2 is checked for A and column 1 for B. Sizes
        ' 19 to 22 are in mm and columns 1 and 2 in metres, hence the divisions by 2000 and 1000.
        ' Example: pedestal A 900 with offset 150 needs a half of 0.45 + 0.15 = 0.6, so a 1.0 m
        ' side is raised to 1.2 m. The 0.0001 tolerance stops an exact fit from triggering, and
        ' after a change chod and Co6_Click recalculate the mark.
        If Command20(0).Text = "1" Then
            If f(_selectedIndex, 2) / 2 + 0.0001 < f(_selectedIndex, 19) / 2000 + f(_selectedIndex, 21) / 1000 Then 'проверяем минимальный размер подошвы с учетом подколонника (нет хватает массы подошвы)
                f(_selectedIndex, 2) = 2 * (f(_selectedIndex, 19) / 2000 + f(_selectedIndex, 21) / 1000)
                reply = MsgBox("Значение минимального размера по 'А' меньше размера подколонника (с учетом смещения). Принят размер " & Format(f(_selectedIndex, 2), "0.0##") & "м", MsgBoxStyle.Exclamation, "Ввод данных")
                chod()
                Call Co6_Click(RecalcButton, New System.EventArgs())
                reply = MsgBox("Выполнен пересчет текушей марки", MsgBoxStyle.Information, "Ввод данных")
            End If
            If f(_selectedIndex, 1) / 2 + 0.0001 < f(_selectedIndex, 20) / 2000 + f(_selectedIndex, 22) / 1000 Then 'проверяем минимальный размер подошвы с учетом подколонника (нет хватает массы подошвы)
                f(_selectedIndex, 1) = 2 * (f(_selectedIndex, 20) / 2000 + f(_selectedIndex, 22) / 1000)
                reply = MsgBox("Значение минимального размера по 'B' меньше размера подколонника (с учетом смещения). Принят размер " & Format(f(_selectedIndex, 1), "0.0##") & "м", MsgBoxStyle.Exclamation, "Ввод данных")
                chod()
                Call Co6_Click(RecalcButton, New System.EventArgs())
                reply = MsgBox("Выполнен пересчет текушей марки", MsgBoxStyle.Information, "Ввод данных")
            End If
        Else
            ' In the spacing case, half the axis spacing is added to the required half size and
            ' the full spacing to the new size; the A check is skipped for "b" and the B check for
            ' "a". Example: pedestal 600, offset 0 and spacing 2000 need a half of 0.3 + 1.0 =
            ' 1.3, giving a size of 2.6 m.
            If Command20(0).Text <> "b" Then
                If f(_selectedIndex, 2) / 2 + 0.0001 < f(_selectedIndex, 19) / 2000 + f(_selectedIndex, 21) / 1000 + f(_selectedIndex, 76) / 2000 Then 'проверяем минимальный размер подошвы с учетом подколонника (нет хватает массы подошвы)
                    f(_selectedIndex, 2) = 2 * (f(_selectedIndex, 19) / 2000 + f(_selectedIndex, 21) / 1000) + f(_selectedIndex, 76) / 1000
                    reply = MsgBox("Значение минимального размера по 'А' меньше размера подколонника плюс расстояние по осям Ап (с учетом смещения). Принят размер " & Format(f(_selectedIndex, 2), "0.0##") & "м", MsgBoxStyle.Exclamation, "Ввод данных")
                    chod()
                    Call Co6_Click(RecalcButton, New System.EventArgs())
                    reply = MsgBox("Выполнен пересчет текушей марки", MsgBoxStyle.Information, "Ввод данных")
                End If
            End If
            If Command20(0).Text <> "a" Then
                If f(_selectedIndex, 1) / 2 + 0.0001 < f(_selectedIndex, 20) / 2000 + f(_selectedIndex, 22) / 1000 + f(_selectedIndex, 77) / 2000 Then 'проверяем минимальный размер подошвы с учетом подколонника (нет хватает массы подошвы)
                    f(_selectedIndex, 1) = 2 * (f(_selectedIndex, 20) / 2000 + f(_selectedIndex, 22) / 1000) + f(_selectedIndex, 77) / 1000
                    reply = MsgBox("Значение минимального размера по 'B' меньше размера подколонника плюс расстояние по осям Вп (с учетом смещения). Принят размер " & Format(f(_selectedIndex, 1), "0.0##") & "м", MsgBoxStyle.Exclamation, "Ввод данных")
                    chod()
                    Call Co6_Click(RecalcButton, New System.EventArgs())
                    reply = MsgBox("Выполнен пересчет текушей марки", MsgBoxStyle.Information, "Ввод данных")
                End If
            End If
        End If
        ' Plate sizes in columns 23 and 24 are cut down to the pedestal sizes when they are
        ' larger, and Label13 is rebuilt in either case.
        If f(_selectedIndex, 19) < f(_selectedIndex, 23) Then f(_selectedIndex, 23) = f(_selectedIndex, 19) : MsgBox("Размер опорной металлической плиты по грани А скорректирован по размеру подколонника", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Размер пластины")
        If f(_selectedIndex, 20) < f(_selectedIndex, 24) Then f(_selectedIndex, 24) = f(_selectedIndex, 20) : MsgBox("Размер опорной металлической плиты по грани В скорректирован по размеру подколонника", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Размер пластины")
        Label13.Text = "Пластина :" & vbCrLf & Str(f(_selectedIndex, 23)) & " x" & Str(f(_selectedIndex, 24))

    End Sub

    ''' <summary>
    ''' Asks for the pedestal offsets along A and B of the selected mark, stores them and re-checks
    ''' the footing minimum sizes. When automatic moment is on, it also refreshes the added moment
    ''' for this mark and, optionally, for its other entries. It is guarded by _selectedIndex and
    ''' column 122 in the same way as Label9_Click.
    ''' </summary>
    Private Sub Label10_Click(eventSender As Object, eventArgs As EventArgs) Handles Label10.Click
        Dim a As String
        Dim b As String
        Dim reply As Short
        Dim qq As Short
        Dim yy, y1 As Short
        Dim z As Short

        If _selectedIndex <= 0 Then
            Beep()
            Exit Sub
        End If

        If _selectedIndex <> 0 Then
            If f(_selectedIndex, 122) = 1 Then
                zamoroz()
                Exit Sub
            End If
        End If

        a = InputBox("Задайте смещение подколонника вдоль стороны А (мм). (НЕ ЗАБУДЬТЕ задать дополнительный момент от смещения подколонника или включить автоматический учет дополнительного момента в меню ДОПОЛНИТЕЛЬНО!)", "Смещение подколонника", Str(f(_selectedIndex, 21)))
        'восстангавливаем переменную настроек
        sys9 = sys8
        ' An empty answer, which is also what Cancel returns, ends the handler with nothing
        ' stored. Offsets above 9999 mm are rejected.
        If a = "" Then Exit Sub
        z = InStr(1, a, ",", CompareMethod.Text)
        If z > 0 Then a = VB.Left(a, z - 1) & "." & VB.Right(a, Len(a) - z) 'изменяем , на . (например, 0,3 на 0.3)
        If Val(a) > 9999 Then
            reply = MsgBox("Не много ли ?", MsgBoxStyle.Question, "Смещение подколонника")
            Exit Sub
        End If

        b = InputBox("Задайте смещение подколонника вдоль стороны B (мм). (НЕ ЗАБУДЬТЕ задать дополнительный момент от смещения подколонника или включить автоматический учет дополнительного момента в меню ДОПОЛНИТЕЛЬНО!)", "Смещение подколонника", Str(f(_selectedIndex, 22)))
        If b = "" Then Exit Sub
        z = InStr(1, b, ",", CompareMethod.Text)
        If z > 0 Then b = VB.Left(b, z - 1) & "." & VB.Right(b, Len(b) - z) 'изменяем , на . (например, 0,3 на 0.3)
        If Val(b) > 9999 Then
            reply = MsgBox("Не много ли ?", MsgBoxStyle.Question, "Смещение подколонника")
            Exit Sub
        End If

        ' Same qп guard as in Label9_Click, but here the new offsets are compared with the stored
        ' pedestal sizes in columns 19 and 20.
        If f(_selectedIndex, 49) = 1 Then 'учитывать размер подколонника при проверке эксцентриситета
            If f(_selectedIndex, 19) / 2 + 0.1 < Val(a) Or f(_selectedIndex, 20) / 2 + 0.1 < Val(b) Then
                'проверяем есть ли у фундамента доп. полезные нагрузки qп1...qп4
                polez.MS2.Col() = 6
                For yy = 1 To polez.MS2.Rows() - 1
                    polez.MS2.Row = yy
                    If sname(_selectedIndex) = polez.MS2.Text Then
                        polez.MS2.Col() = 7
                        If InStr(1, polez.MS2.Text, "1") >= 1 Then
                            MsgBox("При смещении подколонника за ось симметрии подошвы фундамента учет нагрузок от полезных нагрузок qп1...qп4 недоступен. Необходимо перезадать смещение подколонника или отключить дополнительные полезные нагрузки qп1...qп4.", MsgBoxStyle.Information, "Смещение подколонника")
                            Exit Sub
                        End If
                        polez.MS2.Col() = 6
                    End If
                Next yy
            End If
        End If

        ' Offsets are stored as non-negative whole millimetres: "-150,7" becomes "-150.7", Int
        ' gives -151 and Abs stores 151. Both values are written only after all the checks on A
        ' and B have passed.
        f(_selectedIndex, 21) = Math.Abs(Int(Val(a)))
        f(_selectedIndex, 13) = -30000
        f(_selectedIndex, 14) = -30000
        igemp(_selectedIndex, 1) = -1 'признак необходимости воспользоваться клавишей Enter по текущей марки для пересчета паспорта (-1)
        f(_selectedIndex, 22) = Math.Abs(Int(Val(b)))

        If _selectedIndex <> 0 Then
            Label10.Text = "Смещение :" & vbCrLf & Str(f(_selectedIndex, 21)) & " x" & Str(f(_selectedIndex, 22))
        Else
            Label10.Text = "Смещение :"
        End If

        chod()

        ' These footing checks repeat those of Label9_Click, except that in the spacing case both
        ' the A and B checks run for any Command20(0).Text other than "1".
        If Command20(0).Text = "1" Then
            If f(_selectedIndex, 2) / 2 + 0.0001 < f(_selectedIndex, 19) / 2000 + f(_selectedIndex, 21) / 1000 Then 'проверяем минимальный размер подошвы с учетом подколонника (нет хватает массы подошвы)
                f(_selectedIndex, 2) = 2 * (f(_selectedIndex, 19) / 2000 + f(_selectedIndex, 21) / 1000)
                reply = MsgBox("Значение минимального размера по 'А' меньше размера подколонника (с учетом смещения). Принят размер " & Format(f(_selectedIndex, 2), "0.0##") & "м", MsgBoxStyle.Exclamation, "Ввод данных")
                chod()
                Call Co6_Click(RecalcButton, New System.EventArgs())
                reply = MsgBox("Выполнен пересчет текушей марки", MsgBoxStyle.Information, "Ввод данных")
            End If
            If f(_selectedIndex, 1) / 2 + 0.0001 < f(_selectedIndex, 20) / 2000 + f(_selectedIndex, 22) / 1000 Then 'проверяем минимальный размер подошвы с учетом подколонника (нет хватает массы подошвы)
                f(_selectedIndex, 1) = 2 * (f(_selectedIndex, 20) / 2000 + f(_selectedIndex, 22) / 1000)
                reply = MsgBox("Значение минимального размера по 'B' меньше размера подколонника (с учетом смещения). Принят размер " & Format(f(_selectedIndex, 1), "0.0##") & "м", MsgBoxStyle.Exclamation, "Ввод данных")
                chod()
                Call Co6_Click(RecalcButton, New System.EventArgs())
                reply = MsgBox("Выполнен пересчет текушей марки", MsgBoxStyle.Information, "Ввод данных")
            End If
        Else
            If f(_selectedIndex, 2) / 2 + 0.0001 < f(_selectedIndex, 19) / 2000 + f(_selectedIndex, 21) / 1000 + f(_selectedIndex, 76) / 2000 Then 'проверяем минимальный размер подошвы с учетом подколонника (нет хватает массы подошвы)
                f(_selectedIndex, 2) = 2 * (f(_selectedIndex, 19) / 2000 + f(_selectedIndex, 21) / 1000) + f(_selectedIndex, 76) / 1000
                reply = MsgBox("Значение минимального размера по 'А' меньше размера подколонника плюс расстояние по осям Ап (с учетом смещения). Принят размер " & Format(f(_selectedIndex, 2), "0.0##") & "м", MsgBoxStyle.Exclamation, "Ввод данных")
                chod()
                Call Co6_Click(RecalcButton, New System.EventArgs())
                reply = MsgBox("Выполнен пересчет текушей марки", MsgBoxStyle.Information, "Ввод данных")
            End If
            If f(_selectedIndex, 1) / 2 + 0.0001 < f(_selectedIndex, 20) / 2000 + f(_selectedIndex, 22) / 1000 + f(_selectedIndex, 77) / 2000 Then 'проверяем минимальный размер подошвы с учетом подколонника (нет хватает массы подошвы)
                f(_selectedIndex, 1) = 2 * (f(_selectedIndex, 20) / 2000 + f(_selectedIndex, 22) / 1000) + f(_selectedIndex, 77) / 1000
                reply = MsgBox("Значение минимального размера по 'B' меньше размера подколонника плюс расстояние по осям Вп (с учетом смещения). Принят размер " & Format(f(_selectedIndex, 1), "0.0##") & "м", MsgBoxStyle.Exclamation, "Ввод данных")
                chod()
                Call Co6_Click(RecalcButton, New System.EventArgs())
                reply = MsgBox("Выполнен пересчет текушей марки", MsgBoxStyle.Information, "Ввод данных")
            End If
        End If

        'обновляем дополнительный момент от смещения
        If AutoMomentMenuItem.Checked = True Then
            ' kuso is set to 1 only for the duration of the kg_Click call, then reset to 0.
            kuso = 1
            Call kg_Click(ApplyMomentMenuItem, New System.EventArgs())
            kuso = 0
            ' qq records whether another entry of the mark was found, so the question is asked
            ' once and pocaz runs only in that case; y1 limits the split-load warning to a single
            ' display.
            qq = 0
            y1 = 0
            For yy = 1 To kk
                If yy = _selectedIndex Then GoTo e444
                If sname(yy) = sname(_selectedIndex) Then 'проверяем есть ли марка

                    ' The Yes/No answer stays in reply for the rest of the loop. 7 is the No
                    ' result, which stops the loop, but pocaz still runs because qq is already 1.
                    If qq = 0 Then reply = MsgBox("Задать (ранее заданные значения будут заменены, при нулевом смещении дополнительный момент будет обнулен) дополнительный момент от смещения подколонника для остальных нагрузок по текущей марке ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Учет момента от смещения подколонника")
                    qq = 1
                    If reply = 7 Then Exit For
                    ' Entries whose _loadTable columns 1 to 5 are not all zero are skipped,
                    ' because their vertical force and moment split has to be cancelled first; the
                    ' warning appears only for the first such entry.
                    If y1 = 0 And (_loadTable(yy, 1) <> 0 Or _loadTable(yy, 2) <> 0 Or _loadTable(yy, 3) <> 0 Or _loadTable(yy, 4) <> 0 Or _loadTable(yy, 5) <> 0) Then
                        yy = MsgBox("Автоматический учет дополнительного момента от смещения подколонника в некоторых загруженях невозможен, т.к. по ним необходимо отменить разложение вертикальной силы и момента !", MsgBoxStyle.Exclamation, "Корректировка исходных данных")
                        y1 = 1
                        GoTo e444
                    End If
                    If _loadTable(yy, 1) <> 0 Or _loadTable(yy, 2) <> 0 Or _loadTable(yy, 3) <> 0 Or _loadTable(yy, 4) <> 0 Or _loadTable(yy, 5) <> 0 Then GoTo e444

                    ' Eligible entries take columns 6 and 7 of _loadTable from the selected entry,
                    ' replacing earlier values, and are marked stale like the selected one.
                    _loadTable(yy, 6) = _loadTable(_selectedIndex, 6) 'заменяем на свой
                    _loadTable(yy, 7) = _loadTable(_selectedIndex, 7) 'заменяем на свой

                    f(yy, 13) = -30000
                    f(yy, 14) = -30000
                    igemp(yy, 1) = -1
                End If
e444:
            Next yy
            If qq <> 0 Then pocaz()
        End If

    End Sub

    ''' <summary>
    ''' Sets Label9, Label10 and Label13 back to &amp;HFF0000, which FromOle reads in BGR order as
    ''' blue.
    ''' </summary>
    Private Sub Label9_MouseLeave(sender As Object, e As EventArgs) Handles Label9.MouseLeave
        Label9.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
        Label10.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
        Label13.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF0000)
    End Sub

End Class
