''' <summary>
''' Lists each foundation row of sh_f.FoundationGrid in FoundationsGrid, next to the nearest well
''' from WellsForm.WellGrid that lies within the radius typed in TextBox1, with coordinates read
''' from point rows of sh_bt.MS1. ob_tab builds the table on load, and Button4 rebuilds it after the
''' radius changes. Rows with no well in range turn salmon and keep their tick column editable.
''' Button2 hides the form and sets i_trans_plan to 2, Button1 closes it with 1, and the closing
''' handler starts PlanForm.Timer3 whenever i_trans_plan is nonzero. The radius text is kept between
''' openings in s_public_plan_skv_tb1.
''' </summary>
Public Class plan_skv
    ''' <summary>
    ''' Stays False until Load has restored TextBox1, so that restoring the text does not enable
    ''' Button4.
    ''' </summary>
    Dim b_tb1 As Boolean = False
    ''' <summary>
    ''' While True, FoundationsGrid_CellClick does nothing; it is raised around bulk updates of the
    ''' table.
    ''' </summary>
    Dim b_jd As Boolean = False
    ''' <summary>
    ''' Set on first activation; clicks that arrive before it are ignored.
    ''' </summary>
    Dim b_act As Boolean = False

    Private Sub plan_skv_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        b_act = True
    End Sub

    Private Sub plan_skv_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, including after Button1; i_trans_plan was reset to 0 in Load, so a
        ' plain close does not start the timer.
        PlanForm.Enabled = True
        PlanForm.Activate()
        If i_trans_plan <> 0 Then
            PlanForm.Timer3.Enabled = True       'т.к. затормаживается
        End If
        ' Saved so that the next Load puts the same radius back.
        s_public_plan_skv_tb1 = Me.TextBox1.Text
    End Sub


    Private Sub plan_skv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        i_trans_plan = 0
        Me.TextBox1.Text = s_public_plan_skv_tb1
        ob_tab()
        b_tb1 = True
        ' Label2 is hidden when lrabzonex1 is -1 or Nothing.
        If lrabzonex1 = -1 Or IsNothing(lrabzonex1) Then        'признак отсутствия работ по плитной части
            Label2.Visible = False
        End If
    End Sub

    Sub ob_tab()
        Dim i, j As Short
        Dim kstr_f, kstr_bt, kstr_skv As Short
        ' The three source grids are read by moving their Row and Col cursors, so the current rows
        ' are saved here and restored at the end.
        kstr_f = sh_f.FoundationGrid.Row
        kstr_skv = WellsForm.WellGrid.Row
        kstr_bt = sh_bt.MS1.Row
        b_jd = True
        FoundationsGrid.RowCount = sh_f.FoundationGrid.Rows - 1
        ' Row 0 of FoundationGrid is skipped, and source row i fills table row i - 1.
        For i = 1 To sh_f.FoundationGrid.Rows - 1
            Dim k, jxcm, jycm As Integer
            sh_f.FoundationGrid.Row = i
            sh_f.FoundationGrid.Col = 0
            FoundationsGrid(0, i - 1).Value = sh_f.FoundationGrid.Text
            sh_f.FoundationGrid.Col = 1
            ' A point number of 0 means the foundation has no position, so its tick column is
            ' locked.
            If Val(sh_f.FoundationGrid.Text) = 0 Then
                FoundationsGrid(1, i - 1).Value = "не отображается на схеме"
                FoundationsGrid(2, i - 1).ReadOnly = True
            Else
                sh_bt.MS1.Row = Val(sh_f.FoundationGrid.Text)         'определяю координаты центра подошвы
                sh_bt.MS1.Col = 1
                lxc = Val(sh_bt.MS1.Text)
                sh_bt.MS1.Col = 2
                lyc = Val(sh_bt.MS1.Text)
                sh_bt.MS1.Col = 4
                Dim k2 As Short = 0                  'на форме не указывался угол поворота
                ' A nonzero angle in column 4 makes the offset rotate through ugol_povorot, which
                ' reads and writes iparr(0) and the bugp/kbugp flags. A zero angle adds the
                ' offsets directly.
                If Val(sh_bt.MS1.Text) <> 0 Then
                    k2 = 1
                    na_L = Val(sh_bt.MS1.Text)      'угол поворота намеченного фундамента
                End If
                If k2 = 1 Then
                    sh_f.FoundationGrid.Col = 2
                    jxcm = Val(sh_f.FoundationGrid.Text)
                    sh_f.FoundationGrid.Col = 3
                    jycm = Val(sh_f.FoundationGrid.Text)
                    iparr(0).X = jxcm + lxc
                    iparr(0).Y = jycm + lyc
                    kbugp = 4                              'опции ротации фигур
                    bugp = True                            'опции ротации фигур
                    bugpy = True
                    ugol_povorot()
                    bugpy = False
                    jxcm = iparr(0).X
                    jycm = iparr(0).Y
                Else
                    sh_f.FoundationGrid.Col = 2
                    jxcm = lxc + Val(sh_f.FoundationGrid.Text)
                    sh_f.FoundationGrid.Col = 3
                    jycm = lyc + Val(sh_f.FoundationGrid.Text)          'координаты центра подошвы фундамента
                End If
                Dim z_skv As String = ""
                For j = 1 To WellsForm.WellGrid.Rows - 1                'в цикле перебираю все скважины
                    Dim jxk, jyk, jrr As Integer
                    WellsForm.WellGrid.Row = j       'иду по скважинам
                    WellsForm.WellGrid.Col = 1
                    sh_bt.MS1.Row = Val(WellsForm.WellGrid.Text)      'номер точки
                    sh_bt.MS1.Col = 1
                    jxk = Val(sh_bt.MS1.Text)
                    sh_bt.MS1.Col = 2
                    jyk = Val(sh_bt.MS1.Text)
                    WellsForm.WellGrid.Col = 2      'корректировка
                    jxk = jxk + Val(WellsForm.WellGrid.Text)
                    WellsForm.WellGrid.Col = 3
                    jyk = jyk + Val(WellsForm.WellGrid.Text)
                    ' The result is stored in an Integer, so the distance is rounded. For example,
                    ' a dx of 3 and a dy of 4 give 5.
                    jrr = Math.Sqrt((Math.Abs(jxk - jxcm) ^ 2) + (Math.Abs(jyk - jycm) ^ 2))    'расстояние от центра фунд-та до скв.
                    ' k keeps the smallest distance so far, and it is reset at j = 1. A well name
                    ' is taken only when a new minimum is within the radius. With a radius of 300
                    ' and wells at 500, 250 and 120, z_skv ends as the third well. With no wells,
                    ' or none in range, z_skv stays empty.
                    If j = 1 Or k > jrr Then
                        k = jrr
                        If k <= Val(Me.TextBox1.Text) Then
                            WellsForm.WellGrid.Col = 0
                            z_skv = WellsForm.WellGrid.Text
                        End If
                    End If
                Next
                ' No well in range: the row is marked salmon and the user may tick it for
                ' creation.
                If z_skv = "" Then
                    FoundationsGrid(1, i - 1).Value = z_skv
                    FoundationsGrid(0, i - 1).Style.BackColor = Color.LightSalmon
                    FoundationsGrid(1, i - 1).Style.BackColor = Color.LightSalmon
                    FoundationsGrid(2, i - 1).Style.BackColor = Color.LightSalmon
                    FoundationsGrid(2, i - 1).ReadOnly = False
                End If
                If z_skv <> "" Then
                    FoundationsGrid(1, i - 1).Value = z_skv
                    FoundationsGrid(0, i - 1).Style.BackColor = Color.PaleGreen
                    FoundationsGrid(1, i - 1).Style.BackColor = Color.PaleGreen
                    FoundationsGrid(2, i - 1).Style.BackColor = Color.PaleGreen
                    FoundationsGrid(2, i - 1).ReadOnly = True
                End If
            End If
            FoundationsGrid(1, i - 1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        ' Saved rows are restored only if they are still in range. For MS1, the last row is
        ' excluded.
        If kstr_f > 0 And kstr_f <= sh_f.FoundationGrid.Rows - 1 Then sh_f.FoundationGrid.Row = kstr_f
        If kstr_skv > 0 And kstr_skv <= WellsForm.WellGrid.Rows - 1 Then WellsForm.WellGrid.Row = kstr_skv
        If kstr_bt > 0 And kstr_bt <= sh_bt.MS1.Rows - 2 Then sh_bt.MS1.Row = kstr_bt
        b_jd = False
    End Sub


    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' After Load, any edit of the radius enables Button4 so that the table can be rebuilt.
        If b_tb1 = True Then
            Button4.Enabled = True
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ob_tab()                                  'обновление таблицы
        ' Button4 is disabled again until the next edit of the radius.
        Button4.Enabled = False
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim i As Short
        b_jd = True
        ' Ticks every salmon row, meaning every foundation with no well within the radius.
        For i = 0 To FoundationsGrid.RowCount - 1
            If FoundationsGrid(2, i).Style.BackColor = Color.LightSalmon Then
                FoundationsGrid(2, i).Value = True
            End If
        Next
        b_jd = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        i_trans_plan = 1
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim i, k As Short
        i = 0
        ' At least one ticked row is needed; the first one found jumps past the warning to the
        ' confirmation.
        For i = 0 To FoundationsGrid.RowCount - 1
            If FoundationsGrid(2, i).Value = True Then
                GoTo lb
            End If
        Next
        k = MsgBox("Необходимо выбрать фундаменты.", vbExclamation, "Искусственные скважины")
        Exit Sub
lb:
        k = MsgBox("Внимание ! Будет запущен процесс создания искусственных скважин под подошвой фундаментов, отмеченных в таблице. Запустить процесс ?", vbQuestion + vbYesNo, "Искусственные скважины")
        If k = vbNo Then
            Exit Sub
        End If
        i_trans_plan = 2
        ' The form is hidden, not closed, so FormClosing does not run here and the ticks stay
        ' readable. Starting the timer is left to this handler.
        Me.Visible = False
        PlanForm.Enabled = True       'т.к. затормаживается
        PlanForm.Activate()
        PlanForm.Timer3.Enabled = True       'т.к. затормаживается
    End Sub

    Private Sub FoundationsGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles FoundationsGrid.CellClick
        ' Clicks are ignored during bulk updates, before activation, outside the tick column, and
        ' on the header row.
        If b_jd = True Then Exit Sub
        If b_act = False Then Exit Sub
        If e.ColumnIndex <> 2 Then
            Exit Sub
        End If
        If e.RowIndex < 0 Then Exit Sub
        b_jd = True
        ' Green and unplaced rows are read-only. The message only explains why the tick cannot
        ' change.
        If FoundationsGrid(2, e.RowIndex).Style.BackColor = Color.PaleGreen Then
            Dim i As Integer
            i = MsgBox("У данного фундамента уже есть скважина под подошвой.", vbExclamation, "Сообщение")
        End If
        If FoundationsGrid(1, e.RowIndex).Value = "не отображается на схеме" Then
            Dim i As Integer
            i = MsgBox("Доступно только для фундаментов, отображаемых на схеме", vbExclamation, "Сообщение")
        End If
        b_jd = False
    End Sub
End Class
