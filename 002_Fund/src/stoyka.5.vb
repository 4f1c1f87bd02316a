Partial Public Class stoyka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the three help buttons only shows a fixed message and changes no state.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        MsgBox("Назначение опоры определяет коэффициенты расчета закрепления стойки в грунте (СП 22.13330.2016 раздел 7). Глубина заделки d задается от поверхности грунта до низа стойки, bx и by - размеры сечения стойки.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Справка")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        MsgBox("Варианты закрепления стойки: безригельное, одноригельное (верхний ригель), двухригельное (верхний и нижний ригели), с банкеткой (расстояние от верхнего обреза ригеля до верха банкетки - не менее высоты сечения ригеля и не менее 600мм).", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Справка")
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        MsgBox("Для многослойного основания слои задаются сверху вниз: наименование грунта, толщина слоя (мм), состояние грунта и его характеристики. Почвенно-растительный слой может быть только первым.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Справка")
    End Sub

    ' Многослойное основание: таблица слоев LoadDataGrid2 вместо одного грунта.
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' b_mno lives in Module1, so the toggle keeps its state across showings, and the seven
        ' controls below always follow it together.
        Module1.b_mno = Not Module1.b_mno
        LoadDataGrid2.Visible = Module1.b_mno
        GroupBox8.Visible = Module1.b_mno
        Button10.Visible = Module1.b_mno
        Button11.Visible = Module1.b_mno
        Button12.Visible = Module1.b_mno
        Label32.Visible = Module1.b_mno
        TextBox32.Visible = Module1.b_mno
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        'очистка таблицы слоев
        If LoadDataGrid2.RowCount = 0 Then
            MsgBox("Таблица пустая.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Таблица")
            Return
        End If
        If MsgBox("Очистить таблицу ?", vbQuestion + vbYesNo, "Таблица") = vbNo Then Return
        LoadDataGrid2.RowCount = 1
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' CurrentRow is Nothing when no cell is current, and the Index tests below would then
        ' fail.
        If LoadDataGrid2.RowCount = 0 Or LoadDataGrid2.CurrentRow Is Nothing Then
            MsgBox("Таблица пустая.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Таблица")
            Return
        End If
        ' Example: with 5 rows, indexes 0 to 3 pass and index 4, the last row, is skipped without
        ' a message; index 0 passes even when it is the only row.
        If LoadDataGrid2.CurrentRow.Index = 0 Or LoadDataGrid2.CurrentRow.Index <= LoadDataGrid2.RowCount - 2 Then
            If MsgBox("Удалить текущую строку ?", vbQuestion + vbYesNo, "Таблица") = vbNo Then Return
            ' The new-row placeholder cannot be removed, so after a Yes it stays in place.
            If Not LoadDataGrid2.CurrentRow.IsNewRow Then LoadDataGrid2.Rows.Remove(LoadDataGrid2.CurrentRow)
        End If
    End Sub

    ' Значения читаются через Val: запятая -> точка.
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged, TextBox32.TextChanged
        Dim tb As TextBox = sender
        If InStr(tb.Text, ",") > 0 Then
            ' Setting Text raises this handler again, but that call finds no comma and stops; the
            ' caret is moved to the end because replacing the text moves it to the start.
            tb.Text = Replace(tb.Text, ",", ".")
            tb.SelectionStart = Len(tb.Text)
        End If
    End Sub
    ' Вариант закрепления (и открытие формы): видны поля, которые читает расчет выбранного варианта -
    ' верхний ригель (одно-, двухригельное, с банкеткой), нижний ригель (двухригельное), банкетка;
    ' оттяжки - при безригельном.
    Private Sub ParameterComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParameterComboBox3.SelectedIndexChanged, MyBase.Load
        ' On Load SelectedIndex may still be -1, and then every group below is hidden,
        ' OptionCheckBox2 too.
        Dim v As Short = ParameterComboBox3.SelectedIndex
        Dim c As Control
        ' Index 1 and above shows the upper crossbar group, index 2 adds the lower crossbar group
        ' and index 3 adds the berm group, e.g. v = 3 shows the first and third groups.
        For Each c In {Label15, TextBoxNine, Label12, TextBoxTen, Label14, TextBoxEleven, Label27, ParameterTextBox24, Label22, ParameterTextBox15, Label19, TextBoxSixteen, Label21, ParameterTextBox17, Label26, ParameterTextBox25}
            c.Visible = v >= 1
        Next
        For Each c In {Label11, TextBoxTwelve, Label13, TextBoxThirteen, Label16, TextBoxFourteen, Label29, ParameterTextBox26, Label18, TextBoxEighteen, Label20, TextBoxNineteen, Label17, TextBoxTwenty, Label28, ParameterTextBox27}
            c.Visible = v = 2
        Next
        For Each c In {Label25, ParameterTextBox21, Label24, ParameterTextBox22, Label23, ParameterTextBox23, Button9}
            c.Visible = v = 3
        Next
        OptionCheckBox2.Visible = v = 0
    End Sub
End Class
