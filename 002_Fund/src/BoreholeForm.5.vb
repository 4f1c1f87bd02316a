' Validates the geology and foundation input on this form before it is used: the boreholes in
' BoreholeGrid, the soil-layer set in DetailGrid1, the per-borehole tables lskv and nskv, and the
' foundation array f with its borehole names in skv. Command2_2_Click runs its checks in a fixed
' order and advances the progress bar in Frame7 between stages. It stops at the first failure: it
' writes a message into Label3 on a red background, clears ichec, calls Label13_Click or
' Label14_Click, hides Frame7 and jumps to the common exit that shows the grids again. Only when
' every stage passes does it restore the saved grid cursors, clear b_contr_skvaj, set Text4 to "1"
' and show a green message. All cell reads go through each grid's current Row and Col, so every
' check depends on the column that was set last before it.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Class skvaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text4 is reset to "0" here and is set to "1" only at the end of the passing path. ichec is 1
    ''' while the run lasts and is set back to 0 on every exit, including the error handler.
    ''' </summary>
    Private Sub Command2_2_Click()

        Dim k As Short, t As Short, tk As Short, i As Short, j As Short
        Dim sx As String, sxx As String, cx As String, m As Single
        Dim gwd As String, sqw As String
        Dim tu As Short
        ' tehte is reused. In the swelling checks it first holds the position of the last "/" in a
        ' psw string, and later the previous number of a sequence. m likewise holds a string
        ' length in one place and a parsed value in another.
        Dim tehte As Single, ss As String
        Dim lcol As Short, lrow As Short, ff As Short
        Dim lscol As Short, lsrow As Short
        ' suv and dep add up layer thicknesses. They are compared against depths multiplied by
        ' 1000, so they are in thousandths of the unit used by the depths in nskv and the
        ' elevations in BoreholeGrid.
        Dim suv As Integer, pp As Single, qq As Single, vv As Short, ww As Short, g As Integer, dep As Integer

        ' A runtime error anywhere below goes to the handler at 1010. That handler then falls
        ' through to the same exit as a failed check.
        On Error GoTo 1010

        ' Frame7 holds the progress bar and its percentage label. Every exit hides it again.
        Frame7.Visible = True
        Frame4.Visible = False
        Frame8.Visible = False
        Label7.Text = "0 %"
        Text4.Text = "0"

        ProgressIndicator.Value = 1
        ichec = 1

        Label3.BackColor = System.Drawing.Color.Red
        ' Data rows in both grids run from 1 to Rows - 2, as every loop below shows. Rows = 2
        ' therefore means the grid has no data rows at all.
        If BoreholeGrid.Rows = 2 Then
            Label3.Visible = True : Label3.Text = "Не заданы скважины."
            ichec = 0
            ' The click handlers are called directly as ordinary methods, passing their own label
            ' and empty event arguments.
            Call Label13_Click(Label13, New System.EventArgs())
            Frame7.Visible = False
            Label3.Visible = True
            Exit Sub
        End If
        If DetailGrid1.Rows = 2 Then
            Label3.Visible = True : Label3.Text = "Не задан набор грунтовых слоев."
            ichec = 0
            Call Label13_Click(Label13, New System.EventArgs())

            Frame7.Visible = False
            Label3.Visible = True
            Exit Sub
        End If

        ProgressIndicator.Value = 15
        Label7.Text = "15 %"
        ProgressIndicator.Refresh()
        Frame7.Refresh()
        ' DoEvents lets the form repaint the progress bar and label while this long routine runs.
        ' It also processes any other pending window messages at that point.
        System.Windows.Forms.Application.DoEvents()
        Label7.Refresh()
        System.Windows.Forms.Application.DoEvents()

        ' ff records which of DetailGrid1 and BackupGrid was on screen, so that the exit at 7738
        ' or 952 can show the same one again.
        If DetailGrid1.Visible = True Then ff = 1 Else ff = 2

        ' The grids stay hidden while the checks run, so the many Row and Col moves below happen
        ' on controls that are not shown.
        DetailGrid1.Visible = False
        BackupGrid.Visible = False
        DetailGrid4.Visible = False
        BoreholeGrid.Visible = False
        BoreholeLayerGrid.Visible = False

        ' These cursor positions are put back only on the passing path at 941.
        lrow = BoreholeGrid.Row
        lcol = BoreholeGrid.Col
        lsrow = DetailGrid1.Row
        lscol = DetailGrid1.Col

        BoreholeGrid.Visible = False
        ' Column 0 of BoreholeGrid holds the borehole name, which the first loop compares with
        ' each foundation's skv entry.
        DetailGrid1.Col = 0 : BoreholeGrid.Col = 0


        ' Every foundation with f(i, 36) = 0 must name a borehole that exists in BoreholeGrid.
        ' Foundations with a nonzero f(i, 36) are skipped here and in every later foundation
        ' check. Because of this loop, the name search at 830 always finds a row.
        For i = 1 To kk
            If f(i, 36) <> 0 Then GoTo 23
            For j = 1 To BoreholeGrid.Rows - 2
                BoreholeGrid.Row = j
                If skv(i) = BoreholeGrid.Text Then GoTo 23
            Next j
            Label3.Visible = True : Label3.Text = "Фундаменту " & sname(i) & " присвоена не заданная скважина " & skv(i)
            ichec = 0
            Call Label13_Click(Label13, New System.EventArgs())
            Frame7.Visible = False
            Label3.Visible = True

            BoreholeGrid.Visible = True

            GoTo 7738
23:
        Next i
555:
        BoreholeGrid.Visible = True
        ' This loop handles one borehole per row. Judging by the messages, column 1 holds the top
        ' (mouth) elevation, column 2 the groundwater level and column 3 the aquitard level.
        For j = 1 To BoreholeGrid.Rows - 2
            BoreholeGrid.Row = j : BoreholeGrid.Col = 0 : gwd = BoreholeGrid.Text
            BoreholeGrid.Col = 1 : suv = 0
            ' lskv(row, 1) is the layer count. Entries 2 onward hold DetailGrid1 row numbers, and
            ' entries 32 onward hold the thicknesses. Example: three layers of 1200, 800 and 2000
            ' give suv = 4000, so the bottom lies 4.0 below the top.
            For tu = 1 To lskv(BoreholeGrid.Row, 1)
                suv = suv + lskv(BoreholeGrid.Row, tu + 31)
            Next tu
            ' With the groundwater flag Check4 off, the groundwater level must lie strictly below
            ' the borehole bottom. Example: top 100.0, depth 4.0 and groundwater 96.0 gives 96.0
            ' <= 96.0, which is an error; groundwater at 95.9 passes.
            If Check4.CheckState = CheckState.Unchecked Then
                sqw = BoreholeGrid.Text : BoreholeGrid.Col = 2
                If Val(sqw) - suv / 1000 <= Val(BoreholeGrid.Text) Then
                    Call Label13_Click(Label13, New System.EventArgs())

                    Label3.Visible = True : Label3.Text = "Включите флажок ГРУНТОВЫЕ ВОДЫ или задайте УГВ ниже дна скважины. Скважина " & gwd
                    BoreholeGrid.Col = 2
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                Else
                    BoreholeGrid.Col = 1
                End If
            End If
            For i = 1 To kk
                ' The foundation base elevation is f(i, 38) plus the value in Text1, minus f(i, 3)
                ' and f(i, 82). The messages show that a nonzero f(i, 82) moves the base from the
                ' sole down to the bottom of the blinding concrete. Only foundations on this
                ' borehole (skv(i) = gwd) are checked. A base above the top elevation is an error.
                If f(i, 36) = 0 And f(i, 38) - f(i, 3) - f(i, 82) + Val(Text1.Text) > Val(BoreholeGrid.Text) And skv(i) = gwd Then
                    Call Label13_Click(Label13, New System.EventArgs())

                    Label3.Visible = True

                    If f(i, 82) = 0 Then Label3.Text = "Подошва выше устья. Фундамент " & sname(i) & "."
                    If f(i, 82) <> 0 Then Label3.Text = "Низ подбетонки выше устья. Фундамент " & sname(i) & "."

                    BoreholeGrid.Col = 0
                    Call fundu()

                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                End If
                ' The same base elevation must not lie below the borehole bottom, which is the top
                ' elevation minus suv / 1000. Example: top 100.0 and suv 4000 give a bottom of
                ' 96.0, so a base at 95.8 fails.
                If f(i, 36) = 0 And f(i, 38) - f(i, 3) - f(i, 82) + Val(Text1.Text) < Val(BoreholeGrid.Text) - suv / 1000 And skv(i) = gwd Then
                    Call Label13_Click(Label13, New System.EventArgs())
                    Label3.Visible = True

                    If f(i, 82) = 0 Then Label3.Text = "Подошва ниже дна скважины. Фундамент " & sname(i) & "."
                    If f(i, 82) <> 0 Then Label3.Text = "Низ подбетонки ниже дна скважины. Фундамент " & sname(i) & "."

                    BoreholeGrid.Col = 0
                    Call fundu()

                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                End If
                ' Column 3 is selected for the aquitard test. On success the Else branch resets
                ' Col to 1, because the next foundation's test at 115 reads the cell through the
                ' current Col.
                BoreholeGrid.Col = 3
                If f(i, 36) = 0 And f(i, 38) - f(i, 3) - f(i, 82) + Val(Text1.Text) < Val(BoreholeGrid.Text) And skv(i) = gwd Then
                    Call Label13_Click(Label13, New System.EventArgs())
                    Label3.Visible = True
                    If f(i, 82) = 0 Then Label3.Text = "Подошва ниже водоупора. Фундамент " & sname(i) & "."
                    If f(i, 82) <> 0 Then Label3.Text = "Низ подбетонки ниже водоупора. Фундамент " & sname(i) & "."

                    BoreholeGrid.Col = 0
                    Call fundu()

                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                Else
                    BoreholeGrid.Col = 1
                End If
            Next i
            ' Progress moves from 15 toward 30 in proportion to the boreholes done. With four
            ' boreholes, the second one gives 15 + 15 * 2 / 4 = 22.5 and the last one gives 30.
            ProgressIndicator.Value = 15 + 15 * j / (BoreholeGrid.Rows - 2)
            Label7.Text = Format(ProgressIndicator.Value, "0") & " %"
            Label7.Refresh()
            ProgressIndicator.Refresh()
            Frame7.Refresh()
            System.Windows.Forms.Application.DoEvents()
            Label7.Refresh()
            System.Windows.Forms.Application.DoEvents()

        Next j

        ' Compares column 1 with column 2. If the top elevation is lower than the groundwater
        ' level, the borehole is rejected.
        For i = 1 To BoreholeGrid.Rows - 2
            BoreholeGrid.Row = i
            BoreholeGrid.Col = 1
            sx = BoreholeGrid.Text : BoreholeGrid.Col = 2
            If Val(sx) < Val(BoreholeGrid.Text) Then
                BoreholeGrid.Col = 0
                Call Label13_Click(Label13, New System.EventArgs())
                Label3.Visible = True : Label3.Text = "УГВ выше устья. Скажина " & BoreholeGrid.Text & "."
                ichec = 0
                Call Label13_Click(Label13, New System.EventArgs())
                Frame7.Visible = False
                Label3.Visible = True
                GoTo 7738
            End If
        Next i

        ProgressIndicator.Value = 40
        Label7.Text = "40 %"
        Label7.Refresh()
        ProgressIndicator.Refresh()
        Frame7.Refresh()
        System.Windows.Forms.Application.DoEvents()
        Label7.Refresh()
        System.Windows.Forms.Application.DoEvents()

        ' The aquitard (column 3) must lie strictly below the groundwater level (column 2). Equal
        ' values are also rejected.
        For i = 1 To BoreholeGrid.Rows - 2
            BoreholeGrid.Row = i
            BoreholeGrid.Col = 2
            sx = BoreholeGrid.Text : BoreholeGrid.Col = 3
            If Val(sx) <= Val(BoreholeGrid.Text) Then
                BoreholeGrid.Col = 0
                Call Label13_Click(Label13, New System.EventArgs())
                Label3.Visible = True : Label3.Text = "Водоупор выше или равен УГВ. Скажина " & BoreholeGrid.Text & "."
                ichec = 0
                Call Label13_Click(Label13, New System.EventArgs())
                Frame7.Visible = False
                Label3.Visible = True
                GoTo 7738
            End If
        Next i

        ProgressIndicator.Value = 45
        Label7.Text = "45 %"
        Label7.Refresh()
        ProgressIndicator.Refresh()
        Frame7.Refresh()
        System.Windows.Forms.Application.DoEvents()
        Label7.Refresh()
        System.Windows.Forms.Application.DoEvents()

        ' b_syc is recomputed on every run. It becomes True if any layer has a negative value in
        ' DetailGrid1 column 2.
        b_syc = False

        'ПРОВЕРКА НАБОРОВ ГРУНТОВ
        For i = 1 To DetailGrid1.Rows - 2
            DetailGrid1.Row = i

            DetailGrid1.Col = 1
            ' Column 1 of a layer row may not contain "~" or "?".
            If InStr(1, DetailGrid1.Text, "~") > 0 Then
                Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Символ ~ недопустим."
                ichec = 0
                Call Label13_Click(Label13, New System.EventArgs())

                Frame7.Visible = False
                Label3.Visible = True
                GoTo 7738
            End If

            If InStr(1, DetailGrid1.Text, "?") > 0 Then
                Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Символ ? недопустим."
                ichec = 0
                Call Label13_Click(Label13, New System.EventArgs())

                Frame7.Visible = False
                Label3.Visible = True
                GoTo 7738
            End If

            DetailGrid1.Col = 2
            If Val(DetailGrid1.Text) < 0 Then b_syc = True

            ' A positive column 14 (Rc,n in the messages) is allowed only for type 8 layers. Those
            ' layers must not be marked collapsible in column 8 and must have a weathering entry
            ' in column 15. Combined with the check at 300, a layer that passes has column 14 > 0
            ' exactly when its type is 8.
            DetailGrid1.Col = 14 : If Val(DetailGrid1.Text) > 0 Then
                DetailGrid1.Col = 8 : If DetailGrid1.Text = "Да" Then
                    Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Задана просадочность для скалы."
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())

                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                End If
                DetailGrid1.Col = 9 : If Val(DetailGrid1.Text) <> 8 Then
                    Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Значение Rc,n>0 только для скального грунта."
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                End If
                DetailGrid1.Col = 15 : If DetailGrid1.Text = "" Then
                    Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Не указана выветрелость для скального грунта."
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                End If
            Else
                ' For layers without Rc,n, column 15 is cleared in the grid itself. The validation
                ' therefore also edits the data.
                DetailGrid1.Col = 15 : DetailGrid1.Text = ""
            End If

            DetailGrid1.Col = 9
            ' For rock (type 8), only E is required. Zero entries in columns 5 and 11 are replaced
            ' by "1", and any IL value in column 19 is cleared.
            If Val(DetailGrid1.Text) = 8 Then
                DetailGrid1.Col = 3 : If Val(DetailGrid1.Text) = 0 Then
                    Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Не задан модуль Е."
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                End If
                DetailGrid1.Col = 5 : If Val(DetailGrid1.Text) = 0 Then DetailGrid1.Text = "1"
                DetailGrid1.Col = 11 : If Val(DetailGrid1.Text) = 0 Then DetailGrid1.Text = "1"
                DetailGrid1.Col = 14 : If Val(DetailGrid1.Text) = 0 Then
                    Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Не задано значение Rc,n."
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                End If
                DetailGrid1.Col = 19 : DetailGrid1.Text = ""
            Else
                ' Columns 13 to 18 are skipped here and handled separately below. Columns 2, 6 and
                ' 12 pass through the loop without any test.
                For j = 2 To 19
                    If j >= 13 And j <= 18 Then GoTo 30
                    DetailGrid1.Col = j

                    If j = 3 And Val(DetailGrid1.Text) = 0 Then
                        Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Не задан модуль Е."
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If

                    If j = 4 And Val(DetailGrid1.Text) = 0 Then
                        Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Не задано значение YII."
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If

                    If j = 5 And Val(DetailGrid1.Text) = 0 Then
                        Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Не задано значение ФII."
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If


                    If j = 7 And Val(DetailGrid1.Text) = 0 Then
                        Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Не задан кф.Пуассона."
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If

                    ' Column 8 must read "да" or "нет" in any letter case. Elsewhere, though, the
                    ' code compares it with "Да" exactly (759, 796) or after LCase (865).
                    If j = 8 And LCase(DetailGrid1.Text) <> "да" And LCase(DetailGrid1.Text) <> "нет" Then
                        Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Не указана просадочность."
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If

                    If j = 9 And Val(DetailGrid1.Text) = 0 Then
                        Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Не задан тип грунта."
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If
                    ' The soil type is captured at j = 9 so that the IL range check at j = 19, in
                    ' the same row, can use it.
                    If j = 9 Then ss = DetailGrid1.Text

                    If j = 10 And Val(DetailGrid1.Text) = 0 Then
                        Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Не задано значение YI."
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If
                    If j = 11 And Val(DetailGrid1.Text) = 0 Then
                        Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Не задано значение ФI."
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If
                    ' IL ranges by type: type 5 needs IL <= 0.25, type 6 needs 0.25 < IL <= 0.5,
                    ' and type 7 needs IL > 0.5. Since Val of an empty cell is 0, a type 6 or 7
                    ' row with no IL is reported by these range messages before the "IL not set"
                    ' check at 435.
                    If j = 19 Then
                        If Val(ss) = 5 And Val(DetailGrid1.Text) > 0.25 Then
                            Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Для типа 5 значение IL>0.25."
                            ichec = 0
                            Call Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo 7738
                        End If
                        If Val(ss) = 6 And Val(DetailGrid1.Text) <= 0.25 Then
                            Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Для типа 6 значение IL<0.25."
                            ichec = 0
                            Call Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo 7738
                        End If
                        If Val(ss) = 6 And Val(DetailGrid1.Text) > 0.5 Then
                            Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Для типа 6 значение IL>0.5."
                            ichec = 0
                            Call Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo 7738
                        End If
                        If Val(ss) = 7 And Val(DetailGrid1.Text) <= 0.5 Then
                            Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Для типа 7 значение IL<=0.5."
                            ichec = 0
                            Call Label13_Click(Label13, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo 7738
                        End If
                    End If
30:
                Next j

                DetailGrid1.Col = 9
                ' These soil types must have IL in column 19. All other non-rock types have it
                ' cleared at 452.
                If Val(DetailGrid1.Text) = 5 Or Val(DetailGrid1.Text) = 6 Or Val(DetailGrid1.Text) = 7 Or
                    Val(DetailGrid1.Text) = 11 Or Val(DetailGrid1.Text) = 12 Or
                       Val(DetailGrid1.Text) = 13 Or Val(DetailGrid1.Text) = 9 Or Val(DetailGrid1.Text) = 14 Then

                    If Val(DetailGrid1.Text) = 12 Then
                        sqw = "12"
                    Else
                        sqw = ""
                    End If

                    DetailGrid1.Col = 19
                    If DetailGrid1.Text = "" Then
                        Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Не задано значение IL."
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If
                    ' Type 12 is the only type that additionally requires a negative IL.
                    If Val(DetailGrid1.Text) >= 0 And sqw = "12" Then
                        Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Значение IL должно быть <0."
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If
                Else
                    DetailGrid1.Col = 19 : DetailGrid1.Text = ""
                End If
                ' Columns 16, 17 and 18 hold the swelling data Esw, Esh and psw. Esw and psw may
                ' each be a single number or a "/"-separated sequence.
                DetailGrid1.Col = 16 : sxx = DetailGrid1.Text
                DetailGrid1.Col = 17 : sx = DetailGrid1.Text
                DetailGrid1.Col = 18 : cx = DetailGrid1.Text

                ' If all three swelling values are zero, the layer has no swelling data and the
                ' rest of the row's checks are skipped.
                If Val(sxx) = 0 And Val(sx) = 0 And Val(cx) = 0 Then GoTo 5657

                ' If all three are nonzero, the presence checks are skipped and the code goes
                ' straight to the sequence checks.
                If Val(sxx) <> 0 And Val(sx) <> 0 And Val(cx) <> 0 Then GoTo 56575
                ' A bare zero Esw is rejected. "0/..." passes, because Val reads only the leading
                ' 0, and it then goes on to the sequence checks.
                If Val(sxx) = 0 And InStr(sxx, "/") <= 0 Then
                    Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Не задано значение Esw."
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                End If

                If Val(sx) = 0 Then
                    Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Не задано значение Esh."
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                End If

                If Val(cx) = 0 Then
                    Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Не задано значение psw."
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                End If

56575:
                ' tk counts the "/" separators in Esw, so an Esw sequence of n numbers gives tk =
                ' n - 1.
                DetailGrid1.Col = 16 : tk = 0
                sqw = DetailGrid1.Text
                ' A sequence of Esw values must start with 0. A nonzero leading value together
                ' with a "/" is therefore rejected.
                If Val(sqw) <> 0 And InStr(sqw, "/") > 0 Then
                    Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Неверно задано значение Esw."
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    MsgBox("В строке " & Format(i, "0") & " задана последовательность значений Esw, в этом случае перове число должно быть равно нулю, т.к. оно соотвествует первому числу из последовательности значений для psw, равному давлению набухания.", vbCritical Or vbExclamation, "Ввод данных")
                    GoTo 7738
                Else
                    m = Len(sqw)
                    For k = 1 To m
                        If Mid(sqw, k, 1) = "/" Then tk = tk + 1
                    Next k
                End If

                ' t counts the "/" separators in psw, and tehte keeps the position of the last one
                ' for the check at 525.
                DetailGrid1.Col = 18 : t = 0
                sqw = DetailGrid1.Text

                m = Len(sqw)
                For k = 1 To m
                    If Mid(sqw, k, 1) = "/" Then
                        t = t + 1 : tehte = k
                    End If
                Next k

                ' Esw and psw must hold the same number of values, which means the same number of
                ' separators.
                If tk <> t Then
                    Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Неверно задано значение Esw,psw"
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    MsgBox("В строке " & Format(i, "0") & " количество заданных значений Esw должно быть равно количеству заданных значений  psw!", vbCritical Or vbExclamation, "Ввод данных")
                    GoTo 7738
                End If
                ' In a psw sequence, the last value must be zero. Only the text after the last "/"
                ' is read.
                If t > 0 Then
                    If Val(Mid(sqw, tehte + 1, 100)) <> 0 Then

                        Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Неверно задано значение psw"
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        MsgBox("В строке " & Format(i, "0") & " задана последовательность значений psw, в этом случае последнее число должно быть равно нулю.", vbCritical Or vbExclamation, "Ввод данных")
                        GoTo 7738
                    End If
                End If
                DetailGrid1.Col = 16 : t = 1


                sqw = DetailGrid1.Text
                ' Val accepts only "." as a decimal separator, so commas are converted first.
                ' "0/1,5/4" becomes "0/1.5/4" and is read as 0, 1.5, 4.
                sqw = Replace(sqw, ",", ".")

                tehte = Val(sqw)
                Do
45:
                    ' InStr searches from position t for the next separator. Val of the text after
                    ' it stops at the following "/", so m is exactly the next number. Each one
                    ' must be strictly greater than the one before: "0/2/2" fails at the second 2.
                    t = InStr(t, sqw, "/")
                    If t <= 0 Then Exit Do
                    m = Val(Strings.Right(sqw, Len(sqw) - t))
                    t = t + 1
                    If m <= tehte Then
                        Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Неверно задано значение Esw."
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        MsgBox("В строке " & Format(i, "0") & " задана последовательность значений Esw, в этом случае значения чисел должны следовать по возрастанию в соответствии с заданными значениями psw по убыванию.", vbCritical Or vbExclamation, "Ввод данных")
                        GoTo 7738
                    End If
                    tehte = m
                Loop
46:

                ' A sequence that begins or ends with "/" is rejected. The loop above would read
                ' an empty part as zero.
                If Strings.Left(sqw, 1) = "/" Or Strings.Right(sqw, 1) = "/" Then
                    Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Неверно задано значение Esw."
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    MsgBox("В строке " & Format(i, "0") & " некорректно задана последовательность значений Esw.", vbCritical Or vbExclamation, "Ввод данных")
                    GoTo 7738
                End If
                DetailGrid1.Col = 18 : t = 1


                sqw = DetailGrid1.Text
                sqw = Replace(sqw, ",", ".")

                tehte = Val(sqw)

                Do
47:
                    ' psw values must strictly decrease, for example "250/120/0". This is the
                    ' reverse of the Esw order, so that the pairs line up.
                    t = InStr(t, sqw, "/")
                    If t <= 0 Then Exit Do
                    m = Val(Strings.Right(sqw, Len(sqw) - t))
                    t = t + 1
                    If m >= tehte Then
                        Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Неверно задано значение psw"
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        MsgBox("В строке " & Format(i, "0") & " задана последовательность значений psw, в этом случае значения чисел должны следовать по убыванию в соответствии с заданными значениями Esw по возрастанию.", vbCritical Or vbExclamation, "Ввод данных")
                        GoTo 7738
                    End If
                    tehte = m
                Loop
48:

                ' This applies the same leading and trailing "/" rule to psw.
                If Strings.Left(sqw, 1) = "/" Or Strings.Right(sqw, 1) = "/" Then
                    Label3.Visible = True : Label3.Text = "В наборе слой №" & Str(DetailGrid1.Row) & ". Неверно задано значение psw"
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    MsgBox("В строке " & Format(i, "0") & " некорректно задана последовательность значений Esw.", vbCritical Or vbExclamation, "Ввод данных")
                    GoTo 7738
                End If

            End If

5657:
        Next i

        ProgressIndicator.Value = 60
        Label7.Text = "60 %"
        Label7.Refresh()
        ProgressIndicator.Refresh()
        Frame7.Refresh()
        System.Windows.Forms.Application.DoEvents()
        Label7.Refresh()
        System.Windows.Forms.Application.DoEvents()

        BoreholeGrid.Col = 0
        ' Every borehole needs at least one layer. Each layer needs a positive thickness (lskv
        ' entries 32 onward) and a positive DetailGrid1 row reference (entries 2 onward).
        For i = 1 To BoreholeGrid.Rows - 2
            BoreholeGrid.Row = i
            If lskv(i, 1) <= 0 Then
                Label3.Visible = True : Label3.Text = "Скважина " & BoreholeGrid.Text & ". Не задан состав скважины."
                ichec = 0
                Call Label13_Click(Label13, New System.EventArgs())
                Frame7.Visible = False
                Label3.Visible = True
                GoTo 7738
            End If
            For j = 1 To lskv(i, 1)
                If lskv(i, 31 + j) <= 0 Then
                    Label3.Visible = True : Label3.Text = "Скважина " & BoreholeGrid.Text & ". Не заданы все толщины слоев."
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())

                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                End If
                If lskv(i, 1 + j) <= 0 Then
                    Label3.Visible = True : Label3.Text = "Скважина " & BoreholeGrid.Text & ". Неверно задан грунтовый слой."
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False

                    Label3.Visible = True
                    GoTo 7738
                End If
            Next j
        Next i

        ProgressIndicator.Value = 70
        Label7.Text = "70 %"
        Label7.Refresh()
        ProgressIndicator.Refresh()
        Frame7.Refresh()
        System.Windows.Forms.Application.DoEvents()
        Label7.Refresh()
        System.Windows.Forms.Application.DoEvents()

        ' DetailGrid1 column 14 stays selected for the whole next loop. Only the Row changes, to
        ' each layer's referenced set row.
        BoreholeGrid.Col = 0 : DetailGrid1.Col = 14

        'ПРОВЕРКА ПОСЛЕДОВАТЕЛЬНОСТИ ГРУПОВЫХ СЛОЕВ СКВАЖИН
        For i = 1 To BoreholeGrid.Rows - 2
            ' Layers are visited from top to bottom. Once a layer with Rc,n > 0 has appeared (g =
            ' 1), any later layer without it is an error, so rock may only form the bottom of a
            ' borehole.
            BoreholeGrid.Row = i : g = 0
            For j = 1 To lskv(i, 1)
                DetailGrid1.Row = lskv(i, j + 1)
                If Val(DetailGrid1.Text) > 0 And g = 0 Then g = 1
                If Val(DetailGrid1.Text) = 0 And g = 1 Then
                    Label3.Visible = True : Label3.Text = "Скважина " & BoreholeGrid.Text & ". Скалу задавать только нижними слоями."
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())

                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                End If
            Next j
        Next i

        ProgressIndicator.Value = 85
        Label7.Text = "85 %"
        Label7.Refresh()
        ProgressIndicator.Refresh()
        Frame7.Refresh()
        System.Windows.Forms.Application.DoEvents()
        Label7.Refresh()
        System.Windows.Forms.Application.DoEvents()

        ' Label3 is hidden first, so that a message shown while pris runs for a borehole can be
        ' detected through its visibility.
        Label3.Visible = False
        For i = 1 To BoreholeGrid.Rows - 2
            Call Label13_Click(Label13, New System.EventArgs())

            BoreholeGrid.Row = i : Call Label14_Click(Label14, New System.EventArgs())
            ' Each borehole row is selected and passed through Label14_Click and pris. The run
            ' stops if Label3 or Label5 is visible afterwards. In both cases Label3 is then left
            ' visible.
            Call pris()
            If Label3.Visible = True Then
                ichec = 0
                Call Label14_Click(Label14, New System.EventArgs())

                Frame7.Visible = False
                Label3.Visible = True
                GoTo 7738
            End If
            If Label5.Visible = True Then
                ichec = 0
                Call Label14_Click(Label14, New System.EventArgs())
                Frame7.Visible = False
                Label3.Visible = True
                GoTo 7738
            End If
        Next i
        Call Label13_Click(Label13, New System.EventArgs())

        ProgressIndicator.Value = 90
        Label7.Text = "90 %"
        Label7.Refresh()
        ProgressIndicator.Refresh()
        Frame7.Refresh()
        System.Windows.Forms.Application.DoEvents()
        Label7.Refresh()
        System.Windows.Forms.Application.DoEvents()

        '«««««««««««««««««««««««  ПРОВЕРКА ПРОСАДКИ И ЕЕ ГЛУБИНЫ   »»»»»»»»»»»»»»»»»»»»»»»»»»
        BoreholeGrid.Col = 0
        ' nskv(i, 1) is the number of collapse depths, and its sign is ignored by Abs. nskv(i, 2)
        ' onward are depths in the units shown in the message. Boreholes with a count of zero are
        ' skipped here and caught at 797 if they have collapsible layers.
        For i = 1 To BoreholeGrid.Rows - 2
            BoreholeGrid.Row = i
            If nskv(i, 1) = 0 Then GoTo 346
            pp = 0
            qq = 0
            suv = 0
            For j = 1 To lskv(i, 1)
                vv = 0 : ww = 0
                suv = suv + lskv(i, j + 31)
                For k = 1 To Math.Abs(nskv(i, 1))
                    pp = nskv(i, k + 1)
                    ' qq is the top of layer j and suv its bottom, both in thousandths. A depth
                    ' exactly on either boundary is rejected. Example: layers of 2000 and 3000
                    ' reject a depth of 2.0.
                    If pp * 1000 = qq Or pp * 1000 = suv Then
                        Label3.Visible = True : Label3.Text = "Скважина " & BoreholeGrid.Text & ". Глубина " & VB6.Format(pp, "0.0##") & "м по просадке на границе слоев."
                        ichec = 0
                        Call Label14_Click(Label14, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If
                    ' A depth inside layer j must belong to a layer marked "Да" in column 8.
                    If pp * 1000 > qq And pp * 1000 < suv Then
                        DetailGrid1.Col = 8
                        DetailGrid1.Row = lskv(i, j + 1)
                        If DetailGrid1.Text <> "Да" Then
                            Label3.Visible = True : Label3.Text = "Скважина " & BoreholeGrid.Text & ". Глубина " & VB6.Format(pp, "0.0##") & "м не в просадочном слое."
                            ichec = 0
                            Call Label14_Click(Label14, New System.EventArgs())
                            Frame7.Visible = False
                            Label3.Visible = True
                            GoTo 7738
                        End If
                        If pp * 1000 - qq <= 10 And pp * 1000 > qq Then vv = 1
                        ' ww is set when a depth inside the layer lies within 10 thousandths above
                        ' its bottom. Example: a layer from 2000 to 5000 with depth 4.995 gives
                        ' 5000 - 4995 = 5.
                        If suv - pp * 1000 <= 10 And suv > pp * 1000 Then ww = 1
                    Else
                        ' ww is also set by any depth that lies outside layer j.
                        vv = 1 : ww = 1
                    End If
                Next k
                ' qq is advanced only after the inner loop, so it is the top of the next layer.
                qq = qq + lskv(i, j + 31)
                ' ww stays 0 only when every listed depth falls inside this layer and none of them
                ' lies near its bottom. That case is rejected.
                If ww = 0 Then
                    Label3.Visible = True : Label3.Text = "Скважина " & BoreholeGrid.Text & ". Не заданы данные по просадке в конце просадочного слоя."
                    ichec = 0
                    Call Label14_Click(Label14, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                End If
            Next j
346:
        Next i

        ProgressIndicator.Value = 100
        Label7.Text = "100 %"
        Label7.Refresh()
        ProgressIndicator.Refresh()
        Frame7.Refresh()
        System.Windows.Forms.Application.DoEvents()
        Label7.Refresh()
        System.Windows.Forms.Application.DoEvents()

        BoreholeGrid.Col = 0
        ' Every layer marked "Да" needs at least one collapse depth strictly between its top (suv
        ' / 1000) and its bottom (dep / 1000).
        For i = 1 To BoreholeGrid.Rows - 2
            BoreholeGrid.Row = i
            suv = 0
            dep = 0
            For j = 1 To lskv(i, 1)
                DetailGrid1.Col = 8
                DetailGrid1.Row = lskv(i, j + 1)
                dep = dep + lskv(i, j + 31)
                If DetailGrid1.Text = "Да" Then
                    If nskv(i, 1) = 0 Then
                        Label3.Visible = True : Label3.Text = "Скважина " & BoreholeGrid.Text & ". Не заданы данные по просадке."
                        ichec = 0
                        Call Label14_Click(Label14, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If
                    For k = 1 To Math.Abs(nskv(i, 1))
                        ' Exit For leaves k at the matching index. If no depth matches, the loop
                        ' ends with k one past the count, which is what the test at 809 detects.
                        If nskv(i, 1 + k) > suv / 1000 And nskv(i, k + 1) < dep / 1000 Then Exit For
                    Next k
5433:
                    If k = Math.Abs(nskv(i, 1)) + 1 Then
                        Label3.Visible = True : Label3.Text = "Скважина " & BoreholeGrid.Text & ". Не заданы данные по просадке."
                        ichec = 0
                        Call Label14_Click(Label14, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If
                End If
                ' suv takes the bottom of this layer, which becomes the top of the next one.
                suv = dep
            Next j

        Next i

        ' The soil-cushion checks below run only when the groundwater flag Check4 is on.
        If Check4.CheckState = CheckState.Unchecked Then GoTo 4432

        For i = 1 To kk

            ' Only foundations with a cushion are checked: f(i, 65) is the DetailGrid1 row of the
            ' cushion soil and f(i, 66) is its thickness in thousandths.
            If f(i, 65) <> 0 And f(i, 66) <> 0 And f(i, 36) = 0 Then

                BoreholeGrid.Col = 0
                For j = 1 To BoreholeGrid.Rows - 2

                    BoreholeGrid.Row = j
                    If BoreholeGrid.Text = skv(i) Then Exit For

                Next j
55:
                BoreholeGrid.Col = 2
                ' e, which is Text1 plus f(i, 38) minus f(i, 3), is the top of the cushion, and it
                ' extends f(i, 66) / 1000 below that. The groundwater level may not fall strictly
                ' inside it, within a 0.0001 tolerance. Example: e = 98.0 and a thickness of 1500
                ' reject groundwater at 97.0 but accept 96.5.
                If Val(Text1.Text) + f(i, 38) - f(i, 3) - Val(BoreholeGrid.Text) > 0.0001 And
                   Val(Text1.Text) + f(i, 38) - f(i, 3) - Val(BoreholeGrid.Text) < f(i, 66) / 1000 - 0.0001 Then

                    Label3.Visible = True : Label3.Text = "Фундамент " & sname(i) & ". УГВ не на границе грунтовой подушки."
                    ichec = 0
                    Call Label14_Click(Label14, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738

                End If
                ' This applies the same rule to the aquitard level in column 3.
                BoreholeGrid.Col = 3
                If Val(Text1.Text) + f(i, 38) - f(i, 3) - Val(BoreholeGrid.Text) > 0.0001 And
               Val(Text1.Text) + f(i, 38) - f(i, 3) - Val(BoreholeGrid.Text) < f(i, 66) / 1000 - 0.0001 Then

                    Label3.Visible = True : Label3.Text = "Фундамент " & sname(i) & ". Водоупор не на границе грунтовой подушки."
                    ichec = 0
                    Call Label14_Click(Label14, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738

                End If

                ' The cushion soil must be neither collapsible nor rock (type 8).
                DetailGrid1.Row = f(i, 65)
                DetailGrid1.Col = 8

                If LCase(DetailGrid1.Text) = "да" Then
                    Label3.Visible = True : Label3.Text = "Фундамент " & sname(i) & ". Для грунтовой подушки задан просадочный грунт."
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                End If

                DetailGrid1.Col = 9

                If Val(DetailGrid1.Text) = 8 Then
                    Label3.Visible = True : Label3.Text = "Фундамент " & sname(i) & ". Для грунтовой подушки задана скала."
                    ichec = 0
                    Call Label13_Click(Label13, New System.EventArgs())
                    Frame7.Visible = False
                    Label3.Visible = True
                    GoTo 7738
                End If

                BoreholeGrid.Col = 2

                ' A second cushion, with its soil row in f(i, 67) and its thickness in f(i, 68),
                ' lies directly below the first one. It is checked in the same way over the range
                ' that starts at e - f(i, 66) / 1000.
                If f(i, 67) <> 0 And f(i, 68) <> 0 Then

                    If Val(Text1.Text) + f(i, 38) - f(i, 3) - f(i, 66) / 1000 - Val(BoreholeGrid.Text) > 0.0001 And
                    Val(Text1.Text) + f(i, 38) - f(i, 3) - f(i, 66) / 1000 - Val(BoreholeGrid.Text) < f(i, 68) / 1000 - 0.0001 Then

                        Label3.Visible = True : Label3.Text = "Фундамент " & sname(i) & ". УГВ не на границе грунтовой подушки."
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If

                    BoreholeGrid.Col = 3
                    If Val(Text1.Text) + f(i, 38) - f(i, 3) - f(i, 66) / 1000 - Val(BoreholeGrid.Text) > 0.0001 And
                    Val(Text1.Text) + f(i, 38) - f(i, 3) - f(i, 66) / 1000 - Val(BoreholeGrid.Text) < f(i, 68) / 1000 - 0.0001 Then

                        Label3.Visible = True : Label3.Text = "Фундамент " & sname(i) & ". Водоупор не на границе грунтовой подушки."
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())

                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738

                    End If

                    DetailGrid1.Row = f(i, 67)
                    DetailGrid1.Col = 8
                    If LCase(DetailGrid1.Text) = "да" Then
                        Label3.Visible = True : Label3.Text = "Фундамент " & sname(i) & ". Для грунтовой подушки задан просадочный грунт."
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If

                    DetailGrid1.Col = 9
                    If Val(DetailGrid1.Text) = 8 Then
                        Label3.Visible = True : Label3.Text = "Фундамент " & sname(i) & ". Для грунтовой подушки задана скала."
                        ichec = 0
                        Call Label13_Click(Label13, New System.EventArgs())
                        Frame7.Visible = False
                        Label3.Visible = True
                        GoTo 7738
                    End If

                End If
            End If

        Next i

4432:
        ' This is the passing path: the grid cursors saved at the start are restored before the
        ' result is shown.
        BoreholeGrid.Row = lrow
        BoreholeGrid.Col = lcol
        DetailGrid1.Row = lsrow
        DetailGrid1.Col = lscol
        b_contr_skvaj = False

        Label3.BackColor = System.Drawing.Color.Lime
        Label3.Visible = True
        Label3.Text = "Ошибок не обнаружено."


        If ff = 1 Then
            DetailGrid1.Visible = True
        Else
            BackupGrid.Visible = True
        End If

        DetailGrid4.Visible = True
        BoreholeGrid.Visible = True
        BoreholeLayerGrid.Visible = True
        ' Text4 set to "1" is the only marker left by a fully passed check.
        Text4.Text = "1"

        ichec = 0
        Call Label13_Click(Label13, New System.EventArgs())
        Frame7.Visible = False
        Label3.Visible = True

        Exit Sub

1010:
        ' The handler does not resume. After the message box it continues into the common exit at
        ' 7738.
        MsgBox("Во время проверки возникли ошибки. Возможно выполнен экспорт данных по геологии не по всем таблицам.", vbCritical, "Проверка данных")
        ichec = 0
        Call Label14_Click(Label14, New System.EventArgs())
        Frame7.Visible = False
        Label3.Visible = True

7738:

        ' This is the common exit for failed checks and runtime errors. It shows again whichever
        ' of DetailGrid1 and BackupGrid was visible at the start, together with the other grids.
        If ff = 1 Then
            DetailGrid1.Visible = True
        Else
            BackupGrid.Visible = True
        End If
        DetailGrid4.Visible = True
        BoreholeGrid.Visible = True
        BoreholeLayerGrid.Visible = True

    End Sub

End Class
