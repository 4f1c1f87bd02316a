Partial Class Fund
    Inherits System.Windows.Forms.Form


    Private Sub CopyReportImages()
        ' Errors under label 1 show the clipboard message. Inside the clipboard blocks an error
        ' also shows that message and ends the whole sequence, and nothing after it is pasted.
        On Error GoTo 1
        ' Every extra-load value is reset before any test, so a foundation that leaves early
        ' through the Exit Sub below keeps them all at 0, not the previous foundation's values.
        krgru = _selectedIndex
        _statusMessage = ""
        qa_dop = 0
        qb_dop = 0
        fndop = 0
        fqadop = 0
        fqbdop = 0
        fmadop = 0
        fmbdop = 0
        fndop_g = 0
        fqadop_g = 0
        fqbdop_g = 0
        fmadop_g = 0
        fmbdop_g = 0
        ' Columns 14 and 13 are used only when both are positive. Otherwise, if column 17 equals
        ' 1, columns 2 and 1 are used instead. With neither, the report is left unchanged.
        If f(_selectedIndex, 14) > 0 And f(_selectedIndex, 13) > 0 Then
            qa_dop = f(_selectedIndex, 14)
            qb_dop = f(_selectedIndex, 13)
        ElseIf f(_selectedIndex, 17) = 1 Then
            qa_dop = f(_selectedIndex, 2)
            qb_dop = f(_selectedIndex, 1)
        Else
            Exit Sub
        End If
        ustup()
        i_kr = _selectedIndex
        krgru = _selectedIndex
        ' Nothing in the loop below changes s_pole. It ends only after some handler run by
        ' DoEvents, such as one driven by the timer just enabled, empties it. If nothing does, the
        ' method never moves on.
        s_pole = sname(krgru)
        polez.Timer2.Enabled = True
        Do While s_pole <> ""
            Application.DoEvents()
        Loop
        Dim os4 As Integer
        Dim s2 As String
        s2 = "Таблица. Нагрузки на уступы фундамента"
        os4 = InStr(1, Form33.R1.Text, s2)
        If os4 > 0 Then
            ' InStr is 1-based and SelectionStart is 0-based, so the heading ends at index os4 - 1
            ' + Len(s2). Adding 2 more puts the caret two characters past it. For example, os4 = 1
            ' and Len = 40 give 42, while the heading ends at 40.
            Form33.R1.SelectionStart = Len(s2) + os4 + 1
            Form33.R1.SelectionLength = 0
        End If
        If os4 > 0 Then
            ' Clearing first lets ContainsImage show whether this SetImage took effect, rather
            ' than an image left over from an earlier paste.
            My.Computer.Clipboard.Clear()
            On Error GoTo 1
            My.Computer.Clipboard.SetImage(polez.Image10.Image)
            k_bufer = 0
            ' At most three more SetImage attempts follow the first one. If the clipboard still
            ' has no image, bufer runs once after the third retry, when k_bufer reaches 3, and the
            ' loop ends. The paste below happens in every case.
            Do Until k_bufer >= 3 Or My.Computer.Clipboard.ContainsImage
                My.Computer.Clipboard.SetImage(polez.Image10.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            On Error GoTo 1
            ' Pastes the clipboard image into R1 at the caret placed above, so the caret position
            ' must be set before this call.
            SendMessage(Form33.R1.Handle.ToInt32, 770, 0, 0)
        End If
        ms_color_ms4_5()
        os4 = InStr(1, Form33.R1.Text, "Рисунок. Схема нагрузок на уступы фундамента")
        If os4 > 0 Then
            ' A caption at 1-based position os4 starts at 0-based index os4 - 1. Index os4 - 2 is
            ' one character earlier, so the picture lands before the character that precedes the
            ' caption. For example, os4 = 101 gives 99, while the caption starts at 100.
            Form33.R1.SelectionStart = os4 - 2
            Form33.R1.SelectionLength = 0
        End If
        If os4 > 0 Then
            My.Computer.Clipboard.Clear()
            On Error GoTo 1
            My.Computer.Clipboard.SetImage(polez.p1.Image)
            k_bufer = 0
            Do Until k_bufer >= 3 Or My.Computer.Clipboard.ContainsImage
                My.Computer.Clipboard.SetImage(polez.p1.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            On Error GoTo 1
            SendMessage(Form33.R1.Handle.ToInt32, 770, 0, 0)
        End If
        os4 = InStr(1, Form33.R1.Text, "Легенда:")
        If os4 > 0 Then
            ' "Легенда:" is 8 characters long and ends at index os4 + 7, so os4 + 9 again places
            ' the image two characters past the label.
            Form33.R1.SelectionStart = os4 + 9
            Form33.R1.SelectionLength = 0
        End If
        If os4 > 0 Then
            My.Computer.Clipboard.Clear()
            On Error GoTo 1
            My.Computer.Clipboard.SetImage(polez.Image1.Image)
            k_bufer = 0
            Do Until k_bufer >= 3 Or My.Computer.Clipboard.ContainsImage
                My.Computer.Clipboard.SetImage(polez.Image1.Image)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            On Error GoTo 1
            SendMessage(Form33.R1.Handle.ToInt32, 770, 0, 0)
        End If

        s2 = "Таблица. Дополнительные нагрузки на фундамент, приведенные к осям симметрии подошвы в уровне подошвы"
        os4 = InStr(1, Form33.R1.Text, s2)
        If os4 > 0 Then
            Form33.R1.SelectionStart = Len(s2) + os4 + 1
            Form33.R1.SelectionLength = 0
        End If
        If os4 > 0 Then
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(polez.MS4.Picture)
            k_bufer = 0
            Do Until k_bufer >= 3 Or My.Computer.Clipboard.ContainsImage
                My.Computer.Clipboard.SetImage(polez.MS4.Picture)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            SendMessage(Form33.R1.Handle.ToInt32, 770, 0, 0)
        End If
        s2 = "Таблица. Дополнительные нагрузки на подколонник (для расчета самого подколонника), приведенные к осям симметрии подколонника в уровне низа подколонника"
        os4 = InStr(1, Form33.R1.Text, s2)
        If os4 > 0 Then
            Form33.R1.SelectionStart = Len(s2) + os4 + 1
            Form33.R1.SelectionLength = 0
        End If
        If os4 > 0 Then
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(polez.MS5.Picture)
            k_bufer = 0
            Do Until k_bufer >= 3 Or My.Computer.Clipboard.ContainsImage
                My.Computer.Clipboard.SetImage(polez.MS5.Picture)
                k_bufer = k_bufer + 1
                If k_bufer = 3 Then Call bufer()
            Loop
            SendMessage(Form33.R1.Handle.ToInt32, 770, 0, 0)
        End If
        ' The surface-load pictures go in only when one of the four toolbar buttons is checked or
        ' column 96 of the foundation is positive.
        If polez.ToolStripButton1.Checked Or polez.ToolStripButton2.Checked Or polez.ToolStripButton3.Checked Or polez.ToolStripButton4.Checked Or f(_selectedIndex, 96) > 0 Then
            os4 = InStr(1, Form33.R1.Text, "Рисунок. Схема полезных нагрузок на поверхности")
            If os4 > 0 Then
                Form33.R1.SelectionStart = os4 - 2
                Form33.R1.SelectionLength = 0
            End If
            If os4 > 0 Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(polez.Image9.Image)
                k_bufer = 0
                Do Until k_bufer >= 3 Or My.Computer.Clipboard.ContainsImage
                    My.Computer.Clipboard.SetImage(polez.Image9.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then Call bufer()
                Loop
                SendMessage(Form33.R1.Handle.ToInt32, 770, 0, 0)
            End If

            ' This label has a space before the colon, making it 9 characters long, so it takes
            ' os4 + 10 to keep the same two-character offset.
            os4 = InStr(1, Form33.R1.Text, "Легенда :")
            If os4 > 0 Then
                Form33.R1.SelectionStart = os4 + 10
                Form33.R1.SelectionLength = 0
            End If
            If os4 > 0 Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(polez.Image2.Image)
                k_bufer = 0
                Do Until k_bufer >= 3 Or My.Computer.Clipboard.ContainsImage
                    My.Computer.Clipboard.SetImage(polez.Image2.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then Call bufer()
                Loop
                SendMessage(Form33.R1.Handle.ToInt32, 770, 0, 0)
            End If

            os4 = InStr(1, Form33.R1.Text, "Рисунок. Схема нагрузок на уступы от полезной на поверхности")
            If os4 > 0 Then
                Form33.R1.SelectionStart = os4 - 2
                Form33.R1.SelectionLength = 0
            End If
            If os4 > 0 Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(polez.Image11.Image)
                k_bufer = 0
                Do Until k_bufer >= 3 Or My.Computer.Clipboard.ContainsImage
                    My.Computer.Clipboard.SetImage(polez.Image11.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then Call bufer()
                Loop
                SendMessage(Form33.R1.Handle.ToInt32, 770, 0, 0)
            End If

            os4 = InStr(1, Form33.R1.Text, "Рисунок. Схема нагрузок на уступы от грунта и полезной на поверхности")
            If os4 > 0 Then
                Form33.R1.SelectionStart = os4 - 2
                Form33.R1.SelectionLength = 0
            End If
            If os4 > 0 Then
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(polez.Image11.Image)
                k_bufer = 0
                Do Until k_bufer >= 3 Or My.Computer.Clipboard.ContainsImage
                    My.Computer.Clipboard.SetImage(polez.Image11.Image)
                    k_bufer = k_bufer + 1
                    If k_bufer = 3 Then Call bufer()
                Loop
                SendMessage(Form33.R1.Handle.ToInt32, 770, 0, 0)
            End If

            ' The calculation scheme also needs at least one toolbar button or one of chb1 to chb4
            ' checked, and it is nested inside the surface-load condition above.
            If polez.ToolStripButton1.Checked Or polez.ToolStripButton2.Checked Or polez.ToolStripButton3.Checked Or polez.ToolStripButton4.Checked Or polez.chb1.Checked Or polez.chb2.Checked Or polez.chb3.Checked Or polez.chb4.Checked Then
                os4 = InStr(1, Form33.R1.Text, "Рисунок. Схема расчета нагрузок на фундамент от полезной нагрузки на поверхности")
                If os4 > 0 Then
                    Form33.R1.SelectionStart = os4 - 2
                    Form33.R1.SelectionLength = 0
                End If
                If os4 > 0 Then
                    My.Computer.Clipboard.Clear()
                    My.Computer.Clipboard.SetImage(polez.Image6.Image)
                    k_bufer = 0
                    Do Until k_bufer >= 3 Or My.Computer.Clipboard.ContainsImage
                        My.Computer.Clipboard.SetImage(polez.Image6.Image)
                        k_bufer = k_bufer + 1
                        If k_bufer = 3 Then Call bufer()
                    Loop
                    SendMessage(Form33.R1.Handle.ToInt32, 770, 0, 0)
                End If
            End If
        End If
        ' Leaves before label 1, so a run with no errors shows no clipboard message.
        Exit Sub
1:      MsgBox("Ошибка доступа к буферу обмена.", vbCritical, "Ошибка")
11: End Sub

    ' Reports the first problem it finds in a message box, sets iprover to 1 and returns. When
    ' every check passes, iprover is left as it was.
    Private Sub prover()
        Dim i, kol1, kol2 As Short
        Dim s1 As String

        ' The per-foundation limits are checked only when one of the two checkboxes in os is set.
        ' Check2 requires column 79 and Check1 requires column 80 to be nonzero for every
        ' foundation from 1 to kk.
        If os.Check1.CheckState = 1 Or os.Check2.CheckState = 1 Then
            For i = 1 To kk
                If os.Check2.CheckState = 1 And f(i, 79) = 0 Then
                    MsgBox("Не задана максимально допустимая осадка для фундамента " + sname(i) + "!", vbCritical, "Расчет осадки и крена")
                    iprover = 1
                    Exit Sub
                End If
                If os.Check1.CheckState = 1 And f(i, 80) = 0 Then
                    MsgBox("Не задан максимально допустимый крен для фундамента " + sname(i) + "!", vbCritical, "Расчет осадки и крена")
                    iprover = 1
                    Exit Sub
                End If
            Next i

            For i = 1 To os.ms1.Rows - 2

                os.ms1.Row = i

                os.ms1.Col = 2

                os.ms1.Col = 3

                os.ms1.Col = 4

                os.ms1.Col = 5

                os.ms1.Col = 6
            Next i
        End If
        ' With no foundations the grouping check has nothing to scan.
        If kk = 0 Then Exit Sub
        kol1 = 0
        s1 = ""
        kol2 = 0
        ' Rows that share a name in sname are treated as one group only while they are
        ' consecutive. Within a group, kol1 records a row with column 35 equal to 1 and kol2 a row
        ' with column 35 equal to 0. Any other value in column 35 sets neither flag.
        For i = 1 To kk
            ' When the name changes, the group that just ended fails if it had only column-35 = 1
            ' rows. For example, names A, A, B with column 35 = 1, 1, 0 fail at the third row and
            ' name A.
            If s1 <> sname(i) And Not i = 1 Then
                If kol1 = 1 And kol2 = 0 Then
                    MsgBox("Не заданы обычные нагрузки для марки " + sname(i - 1) + "!", vbCritical, "Проверка исходных данных")
                    iprover = 1
                    Exit Sub
                End If
            End If
            ' Both flags are reset at each new name, so one group's rows never count toward the
            ' next group.
            If s1 <> sname(i) Then
                s1 = sname(i)
                kol1 = 0
                kol2 = 0
            End If
            If f(i, 35) = 1 Then
                kol1 = 1
            End If
            If f(i, 35) = 0 Then
                kol2 = 1
            End If
        Next i
        ' The last group has no later name change to trigger the check, so it is checked after the
        ' loop. Because the loop leaves i at kk + 1, sname(i - 1) is the last name.
        If kol1 = 1 And kol2 = 0 Then
            MsgBox("Не заданы обычные нагрузки для марки " + sname(i - 1) + "!", vbCritical, "Проверка исходных данных")
            iprover = 1
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Toggles GridFive and its buttons. Both the close branch and the open branch set iprover to
    ''' 1, and so does the refusal when an edit is open.
    ''' </summary>
    Private Sub inexx()
        If GridFive.Visible = True Then
            Me.InputButtons(0).Enabled = True
            Me.Command6.Enabled = True
            ' On closing, sys9 takes the value of sys8, and the report text box is shown in place
            ' of the grid.
            sys9 = sys8
            Me.GridFive.Visible = False
            Me.ActionButtons(0).Visible = False
            Me.ConfirmButton.Visible = False
            Me.CancelButton.Visible = False
            Me.ReportTextBox.Visible = True
            Me.Image3(3).Visible = False
            Me.Image3(4).Visible = False
            Me.Image3(13).Visible = False
            iprover = 1
        ElseIf GridFive.Visible = False Then
            ' The grid does not open while Text1(3) shows an unfinished edit. The input buttons
            ' stay enabled in that case.
            If Text1(3).Visible = True Then
                MsgBox("Закончите корректировку данных !", vbExclamation, "Сообщение")
                iprover = 1
            Else
                Me.InputButtons(0).Enabled = False
                Me.Command6.Enabled = False
                Me.GridFive.Visible = True
                Me.ActionButtons(0).Visible = True
                Me.ConfirmButton.Visible = True
                Me.CancelButton.Visible = True
                iprover = 1
            End If
        Else

        End If
    End Sub
    ''' <summary>
    ''' Shows the line and the five Check1 boxes, sets display mode 0 with iris 1, and redraws.
    ''' Unlike inexx2 and inexx3, it leaves the Option1 buttons as they are.
    ''' </summary>
    Private Sub inexx0()
        ' Returns without changing any state while an edit in Text1(3) is open.
        If Text1(3).Visible = True Then
            MsgBox("Закончите корректировку данных !", vbExclamation, "Сообщение")
            Exit Sub
        End If
        _displayMode = 0
        Line1.Visible = True
        Check1(0).Visible = True
        Check1(1).Visible = True
        Check1(2).Visible = True
        Check1(3).Visible = True
        Check1(4).Visible = True
        _displaySubMode = 0
        DrawPanel.BackColor = Drawing.ColorTranslator.FromOle(12632256)
        ' ifix stays 1 only while ToggleTablePanel and vnp33_Click run. It is reset to 0
        ' afterwards, so those calls can tell this switch apart from other calls.
        ifix = 1
        iris = 1
        Me.BoreholeGrid.Visible = True
        ToggleTablePanel()
        Call vnp33_Click()
        ifix = 0
    End Sub
    ''' <summary>
    ''' Same sequence as inexx0, but with display mode 2 and iris 2, and the three Option1 buttons
    ''' hidden.
    ''' </summary>
    Private Sub inexx2()
        If Text1(3).Visible = True Then
            MsgBox("Закончите корректировку данных !", vbExclamation, "Сообщение")
            Exit Sub
        End If
        _displayMode = 2
        Option1(0).Visible = False
        Option1(1).Visible = False
        Option1(2).Visible = False
        Line1.Visible = True
        Check1(0).Visible = True
        Check1(1).Visible = True
        Check1(2).Visible = True
        Check1(3).Visible = True
        Check1(4).Visible = True
        _displaySubMode = 0
        DrawPanel.BackColor = Drawing.ColorTranslator.FromOle(12632256)
        ifix = 1
        iris = 2
        Me.BoreholeGrid.Visible = True
        ToggleTablePanel()
        Call vnp33_Click()
        ifix = 0
    End Sub
    ''' <summary>
    ''' Same sequence as inexx2, with display mode 3 and iris 3.
    ''' </summary>
    Private Sub inexx3()
        If Text1(3).Visible = True Then
            MsgBox("Закончите корректировку данных !", vbExclamation, "Сообщение")
            Exit Sub
        End If
        _displayMode = 3
        Option1(0).Visible = False
        Option1(1).Visible = False
        Option1(2).Visible = False

        Line1.Visible = True
        Check1(0).Visible = True
        Check1(1).Visible = True
        Check1(2).Visible = True
        Check1(3).Visible = True
        Check1(4).Visible = True
        _displaySubMode = 0
        DrawPanel.BackColor = Drawing.ColorTranslator.FromOle(12632256)
        ifix = 1
        iris = 3
        Me.BoreholeGrid.Visible = True
        ToggleTablePanel()
        Call vnp33_Click()
        ifix = 0
    End Sub
    ''' <summary>
    ''' Hides the options, line and checkboxes, then toggles the table panel. It leaves
    ''' _displayMode, _displaySubMode, iris and ifix unchanged and does not call vnp33_Click.
    ''' </summary>
    Private Sub inexx4()
        If Text1(3).Visible = True Then
            MsgBox("Закончите корректировку данных !", vbExclamation, "Сообщение")
            Exit Sub
        End If
        Option1(0).Visible = False
        Option1(1).Visible = False
        Option1(2).Visible = False

        Line1.Visible = False
        Check1(0).Visible = False
        Check1(1).Visible = False
        Check1(2).Visible = False
        Check1(3).Visible = False
        Check1(4).Visible = False
        ToggleTablePanel()
    End Sub
End Class
