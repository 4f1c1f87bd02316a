' Handles timer and menu events of the foundation form. A one-shot timer reselects a mark, applies
' an edited value to column 79 of f for every mark sharing its name, recalculates, and then
' restores the value. The menu toggles reset sys9 from sys8, and the print commands build a
' report. Printing runs through vnp_Click, driven by the shared _printStep: 0 or 1 reports every
' mark, 2 collects decomposition results, and 3 or 4 only recalculate. vnp1_Click and vnp2_Click
' set step 2 before calling it, and the full report path resets the step to 0 at its end.
Option Strict Off
Option Explicit On

Partial Friend Class Fund
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Menu item whose click handler toggles its check mark; unchecking also copies sys8 into sys9.
    ''' </summary>
    Public WithEvents vfgrer As System.Windows.Forms.ToolStripMenuItem

    'Obrabotka sobityta dla kalendarya, taimera
    Private Sub Timer13_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer13.Tick

        ' Disabling first makes each tick act once; this handler does not re-enable the timer.
        Timer13.Enabled = False
        _selectedIndex = kr_com
        _scrollIndex = _selectedIndex
        MarkScrollBar.Value = _scrollIndex
        ' _gridClickPending is 1 only for the duration of the simulated grid click and is cleared
        ' right after it.
        _gridClickPending = 1 ' viz
        MS1_ClickEvent(FlexGrid, New System.EventArgs())
        _gridClickPending = 0 'skrit ms1


        pocaz()
        'i_tm13 = 1 znachit data izmenilas
        If i_tm13 = 1 Then
            ' The old column-79 value is kept so that the value from osad_vyravn.Text11 is used
            ' only for the Co6_Click pass and then put back.
            Dim fghhhhh As Single
            Dim j As Short
            fghhhhh = f(_selectedIndex, 79)
            os.Text3.Text = osad_vyravn.Text11.Text
            f(_selectedIndex, 79) = Val(os.Text3.Text)
            ' Marks with the same sname share the value: if marks 2 and 5 both match the selected
            ' mark's name, both get it, and the second loop below undoes it the same way.
            For j = 1 To kk
                If sname(j) = sname(_selectedIndex) Then
                    f(j, 79) = f(_selectedIndex, 79)
                End If
            Next j
            Co6_Click(RecalcButton, New System.EventArgs()) 'zapis v bd
            f(_selectedIndex, 79) = fghhhhh
            For j = 1 To kk
                If sname(j) = sname(_selectedIndex) Then
                    f(j, 79) = f(_selectedIndex, 79)
                End If
            Next j
            pocaz()
            ' A negative column 14 on the selected mark sets Text8 to -1, copies the check state
            ' into os.Check4 and recalculates once more; otherwise Text8 becomes 1.
            If f(_selectedIndex, 14) < 0 Then
                osad_vyravn.Text8.Text = "-1"
                os.Check4.CheckState = osad_vyravn.Check1.CheckState
                Co6_Click(RecalcButton, New System.EventArgs())
            Else
                osad_vyravn.Text8.Text = "1"
            End If
            'esli uslovie vupolneno 14<0
        End If

        ' Value 2 is cleared here, while value 1 stays set after this handler.
        If i_tm13 = 2 Then
            i_tm13 = 0

        End If

    End Sub
    'Konec kalendarya


    'koord
    Public Sub ujyy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AltSystemModeMenuItem.Click
        ' Unchecking restores sys9 from sys8; checking changes only the mark.
        If AltSystemModeMenuItem.Checked Then
            sys9 = sys8
            AltSystemModeMenuItem.Checked = False
        Else
            AltSystemModeMenuItem.Checked = True
        End If
    End Sub

    Public Sub vfgrer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles vfgrer.Click
        If vfgrer.Checked Then
            sys9 = sys8
            vfgrer.Checked = False
        Else
            vfgrer.Checked = True
        End If
    End Sub

    Public Sub vnecizg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MenuItem03.Click
        If MenuItem03.Checked Then
            MenuItem03.Checked = False
        Else
            MenuItem03.Checked = True
        End If
    End Sub

    'konec koord
    Public Sub vnp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PrintMenuItem.Click
        Dim i As Short
        ' While Text1(1) is visible the message treats data as still being corrected; _printStep
        ' is reset so any pending step is dropped.
        If Text1(1).Visible Then
            i = MsgBox("Закончите корректировку данных !", MsgBoxStyle.Information, "Сообщение")
            _printStep = 0
            Exit Sub
        End If

        ' Steps 0 to 2 need at least one mark and no mark whose column 13 is at or below -30000,
        ' which the message reports as failed footing sizes; steps 3 and 4 skip these checks.
        If Not _printStep > 2 Then
            If kk <= 0 Then
                i = MsgBox("Нет марок фундаментов !", MsgBoxStyle.Information, "Сообщение")
                Exit Sub
            End If
            For i = 1 To kk
                If f(i, 13) <= -30000 Then
                    MsgBox("В общем списке присутствуют марки, по которым получены неудовлетворительные результаты размеров подошвы !", MsgBoxStyle.Exclamation, "Сообщение")
                    Exit Sub
                End If
            Next i
        End If

        ' A caller that set no step gets step 1, the full report.
        If _printStep = 0 Then _printStep = 1

        If _selectedIndex = 0 Or kk = 0 Then
            _printStep = 0
            Exit Sub
        End If

        If _printStep = 1 Then
            sys9 = sys8
            b_data1 = False ' schet v dekade bez izmeni4vaniy
        End If

        If _printStep = 2 Then

        End If

        ' b_data1 is cleared for steps 1, 3 and 4, but not for step 2.
        If _printStep = 3 Or _printStep = 4 Then b_data1 = False ' schet v dekade bez izmeni4vaniy

        kprint = 1
        ' With iris 0, steps 0 to 3 run cmdrasch_Click; step 4 or a nonzero iris uses Co6_Click
        ' instead.
        If iris = 0 And _printStep <> 4 Then
            cmdrasch_Click(cmdrasch(1), New System.EventArgs())
        Else
            Co6_Click(RecalcButton, New System.EventArgs())
        End If

        ' Steps 3 and 4 end after this single calculation.
        If _printStep = 3 Or _printStep = 4 Then Exit Sub

        Form33.Show()
        Form33.FontMenuItem.Visible = False
        Form33.MainCalcItem.Visible = False
        Form33.erert.Visible = False
        Form33.PileMinCalcItem.Visible = False
        Form33.PunchingCalcItem.Visible = False
        Form33.m_iuerr.Visible = False
        ' отчет всех марок по очереди: расчет марки с отчетом (как "Выполнить расчет текущей марки
        ' с отчетом") и рисунки под их заголовками; шаг 2 - результаты разложения ("Выводить
        ' результаты разложения")
        Dim isel As Short = _selectedIndex
        Dim bo As Boolean = MenuItem09.Checked
        Dim bvr As Boolean = ActionMenuItem.Checked
        ' In step 2, vr_Click switches ActionMenuItem on if it was off and back after the loop;
        ' MenuItem09 and the selected index are also restored afterwards.
        If _printStep = 2 And Not bvr Then vr_Click(ActionMenuItem, New System.EventArgs())
        MenuItem09.Checked = True
        _displaySubMode = 1
        Form33.R1.Text = ""
        ' Each mark becomes _selectedIndex in turn, so with kk = 3 the report gets three sections
        ' in mark order.
        For i = 1 To kk
            _selectedIndex = i
            If _printStep = 2 Then
                rr_Click(RecalcMenuItem, New System.EventArgs())
                Form33.R1.AppendText(InputTextBox3(1).Text & vbNewLine)
            Else
                Co6_Click(RecalcButton, New System.EventArgs())
                Form33.R1.AppendText(sgrup & sr11)
                CopyReportImages()
                CopySectionFigures()
            End If
        Next i
        If _printStep = 2 And Not bvr Then vr_Click(ActionMenuItem, New System.EventArgs())
        MenuItem09.Checked = bo
        _selectedIndex = isel
        ' The accumulated report is saved as RTF under a fixed name in the temp directory.
        Form33.R1.SaveFile(stempdir_ & "fund_sys$$$.rtf")
        kprint = 0
        _printStep = 0
    End Sub
    ' "Полный отчет в WORD": окно титульных данных отчета, которые сохраняет файл проекта.
    Public Sub m_wrd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MarksTableMenuItem.Click
        ' Same editing guard as printing, but no print step state is touched.
        If Text1(1).Visible Then
            MsgBox("Закончите корректировку данных !", MsgBoxStyle.Information, "Сообщение")
            Exit Sub
        End If
        word_form.Show()
        word_form.Activate()
    End Sub
    ''' <summary>
    ''' Bound to no event, so it runs only when called; it starts the decomposition report as step
    ''' 2.
    ''' </summary>
    Private Sub vnp1_Click()

        sys9 = sys8
        _printStep = 2
        vnp_Click(PrintMenuItem, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Repeats vnp_Click's mark checks before setting step 2; sys9 is reset first even if a check
    ''' then exits.
    ''' </summary>
    Public Sub vnp2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles VnpMenuItem2.Click
        Dim i As Short
        sys9 = sys8

        If kk <= 0 Then
            i = MsgBox("Нет марок фундаментов !", MsgBoxStyle.Information, "Сообщение")
            Exit Sub
        End If
        For i = 1 To kk
            If f(i, 13) <= -30000 Then
                MsgBox("В общем списке присутствуют марки, по которым получены неудовлетворительные результаты размеров подошвы !", MsgBoxStyle.Exclamation, "Сообщение")
                Exit Sub
            End If
        Next i

        _printStep = 2
        vnp_Click(PrintMenuItem, New System.EventArgs())

    End Sub

End Class
