' Handles one form's help text, its ItemsGrid load-table editing and a lookup of two coefficients.
' The clear and delete handlers both stop with a warning when the grid has no rows, and both ask
' for Yes/No confirmation before changing it. ComputeCoefficients reads the PrimaryComboBox index
' and the RadioButtonOne/RadioButtonTwo choice, picks a pair of values and stores them in the
' shared fields _scaleY and _scaleX. Any code that reads those fields needs this method to have
' run after the last change of the combo or radio selection.
Partial Public Class stoyka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the sign rules for the loads: positive F means the column presses down at its base,
    ''' and negative F is not entered. Mx and Qx act in one plane, while My and Qy act in the
    ''' perpendicular plane and are entered only when they act together with Mx and Qx.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MsgBox("Положительное значение F на отметке подошвы стойки - работа стойки на прижим, отрицательные значения не задаются. Нагрузки Мх и Qх действуют в одной плоскости. Нагрузки Мy и Qy действуют в перпендикулярной плоскости. Нагрузки Мy и Qy следует задавать, если они действуют одновременно с Мх и Qх.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Справка")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'очистка таблицы
        If ItemsGrid.RowCount = 0 Then
            MsgBox("Таблица пустая.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Таблица")
            Return
        End If
        Dim er As Short 'Переменная ошибок
        ' MsgBox returns a MsgBoxResult, which is stored in a Short and compared with vbNo, so any
        ' answer other than No goes on to clear the table.
        er = MsgBox("Очистить таблицу ?", vbQuestion + vbYesNo, "Таблица")
        If er = vbNo Then Return
        ' Shrinks the grid to a single row instead of zero, so the table keeps one row to type
        ' into after clearing.
        ItemsGrid.RowCount = 1
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ItemsGrid.RowCount = 0 Then
            MsgBox("Таблица пустая.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Таблица")
            Return
        End If
        ' Allows row 0 or any row up to RowCount - 2. With RowCount = 4, rows 0 to 2 pass and row
        ' 3, the last row, is skipped unless it is row 0.
        If ItemsGrid.CurrentRow.Index = 0 Or ItemsGrid.CurrentRow.Index <= ItemsGrid.RowCount - 2 Then
            Dim er As Short 'Переменная ошибок
            er = MsgBox("Удалить текущую строку ?", vbQuestion + vbYesNo, "Таблица")
            If er = vbNo Then Return
            ' The new-row placeholder is never removed, so confirming on it does nothing.
            If Not ItemsGrid.CurrentRow.IsNewRow Then ItemsGrid.Rows.Remove(ItemsGrid.CurrentRow)
        End If
    End Sub

    ''' <summary>
    ''' Each pair of If blocks maps one combo index from 0 to 18 to nyc and ftr. ftr depends only on
    ''' the index, while nyc is the same or higher with RadioButtonTwo than with RadioButtonOne. If
    ''' the index is outside 0 to 18, or neither radio button is checked, no block matches.
    ''' </summary>
    Private Sub ComputeCoefficients()
        ' Both start at 0, so when no block matches, 0 is written to both fields.
        Dim nyc As Single, ftr As Single


        ' The blocks are independent If statements and not ElseIf, so if more than one matched,
        ' the last one would set the values.
        If PrimaryComboBox.SelectedIndex = 0 And RadioButtonTwo.Checked = True Then
            nyc = 1.05
            ftr = 0.55
        End If
        If PrimaryComboBox.SelectedIndex = 0 And RadioButtonOne.Checked = True Then
            nyc = 1
            ftr = 0.55
        End If
        If PrimaryComboBox.SelectedIndex = 1 And RadioButtonTwo.Checked = True Then
            nyc = 1.05
            ftr = 0.45
        End If
        If PrimaryComboBox.SelectedIndex = 1 And RadioButtonOne.Checked = True Then
            nyc = 1
            ftr = 0.45
        End If

        If PrimaryComboBox.SelectedIndex = 2 And RadioButtonTwo.Checked = True Then
            nyc = 1.1
            ftr = 0.55
        End If
        If PrimaryComboBox.SelectedIndex = 2 And RadioButtonOne.Checked = True Then
            nyc = 1
            ftr = 0.55
        End If
        If PrimaryComboBox.SelectedIndex = 3 And RadioButtonTwo.Checked = True Then
            nyc = 1.1
            ftr = 0.45
        End If
        If PrimaryComboBox.SelectedIndex = 3 And RadioButtonOne.Checked = True Then
            nyc = 1
            ftr = 0.45
        End If

        If PrimaryComboBox.SelectedIndex = 4 And RadioButtonTwo.Checked = True Then
            nyc = 1.1
            ftr = 0.55
        End If
        If PrimaryComboBox.SelectedIndex = 4 And RadioButtonOne.Checked = True Then
            nyc = 1
            ftr = 0.55
        End If
        If PrimaryComboBox.SelectedIndex = 5 And RadioButtonTwo.Checked = True Then
            nyc = 1.1
            ftr = 0.45
        End If
        If PrimaryComboBox.SelectedIndex = 5 And RadioButtonOne.Checked = True Then
            nyc = 1
            ftr = 0.45
        End If

        If PrimaryComboBox.SelectedIndex = 6 And RadioButtonTwo.Checked = True Then
            nyc = 1.15
            ftr = 0.55
        End If
        If PrimaryComboBox.SelectedIndex = 6 And RadioButtonOne.Checked = True Then
            nyc = 1.05
            ftr = 0.55
        End If
        If PrimaryComboBox.SelectedIndex = 7 And RadioButtonTwo.Checked = True Then
            nyc = 1.15
            ftr = 0.45
        End If
        If PrimaryComboBox.SelectedIndex = 7 And RadioButtonOne.Checked = True Then
            nyc = 1.05
            ftr = 0.45
        End If

        ' Index 8 with RadioButtonTwo gives nyc = 1.3 and ftr = 0.5. With RadioButtonOne it gives
        ' nyc = 1.2 and the same ftr.
        If PrimaryComboBox.SelectedIndex = 8 And RadioButtonTwo.Checked = True Then
            nyc = 1.3
            ftr = 0.5
        End If
        If PrimaryComboBox.SelectedIndex = 8 And RadioButtonOne.Checked = True Then
            nyc = 1.2
            ftr = 0.5
        End If
        If PrimaryComboBox.SelectedIndex = 9 And RadioButtonTwo.Checked = True Then
            nyc = 1.3
            ftr = 0.35
        End If
        If PrimaryComboBox.SelectedIndex = 9 And RadioButtonOne.Checked = True Then
            nyc = 1.2
            ftr = 0.35
        End If
        If PrimaryComboBox.SelectedIndex = 10 And RadioButtonTwo.Checked = True Then
            nyc = 1.4
            ftr = 0.35
        End If
        If PrimaryComboBox.SelectedIndex = 10 And RadioButtonOne.Checked = True Then
            nyc = 1.3
            ftr = 0.35
        End If

        If PrimaryComboBox.SelectedIndex = 11 And RadioButtonTwo.Checked = True Then
            nyc = 1.25
            ftr = 0.45
        End If
        If PrimaryComboBox.SelectedIndex = 11 And RadioButtonOne.Checked = True Then
            nyc = 1.15
            ftr = 0.45
        End If
        If PrimaryComboBox.SelectedIndex = 12 And RadioButtonTwo.Checked = True Then
            nyc = 1.25
            ftr = 0.25
        End If
        If PrimaryComboBox.SelectedIndex = 12 And RadioButtonOne.Checked = True Then
            nyc = 1.15
            ftr = 0.25
        End If
        If PrimaryComboBox.SelectedIndex = 13 And RadioButtonTwo.Checked = True Then
            nyc = 1.4
            ftr = 0.25
        End If
        If PrimaryComboBox.SelectedIndex = 13 And RadioButtonOne.Checked = True Then
            nyc = 1.25
            ftr = 0.25
        End If
        If PrimaryComboBox.SelectedIndex = 14 And RadioButtonTwo.Checked = True Then
            nyc = 1.4
            ftr = 0.25
        End If
        If PrimaryComboBox.SelectedIndex = 14 And RadioButtonOne.Checked = True Then
            nyc = 1.25
            ftr = 0.25
        End If

        If PrimaryComboBox.SelectedIndex = 15 And RadioButtonTwo.Checked = True Then
            nyc = 1.5
            ftr = 0.3
        End If
        If PrimaryComboBox.SelectedIndex = 15 And RadioButtonOne.Checked = True Then
            nyc = 1.3
            ftr = 0.3
        End If
        If PrimaryComboBox.SelectedIndex = 16 And RadioButtonTwo.Checked = True Then
            nyc = 1.5
            ftr = 0.2
        End If
        If PrimaryComboBox.SelectedIndex = 16 And RadioButtonOne.Checked = True Then
            nyc = 1.3
            ftr = 0.2
        End If
        If PrimaryComboBox.SelectedIndex = 17 And RadioButtonTwo.Checked = True Then
            nyc = 1.5
            ftr = 0.2
        End If
        If PrimaryComboBox.SelectedIndex = 17 And RadioButtonOne.Checked = True Then
            nyc = 1.3
            ftr = 0.2
        End If
        ' Index 18 is the only case where the two buttons differ by 0.1 with the higher pair 1.5
        ' and 1.4, while indexes 15 to 17 differ by 0.2.
        If PrimaryComboBox.SelectedIndex = 18 And RadioButtonTwo.Checked = True Then
            nyc = 1.5
            ftr = 0.2
        End If
        If PrimaryComboBox.SelectedIndex = 18 And RadioButtonOne.Checked = True Then
            nyc = 1.4
            ftr = 0.2
        End If
        ' nyc goes to _scaleY and ftr to _scaleX, so callers read the first value from the Y field
        ' and the second from the X field.
        _scaleY = nyc
        _scaleX = ftr
    End Sub
End Class
