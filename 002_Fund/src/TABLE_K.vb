''' <summary>
''' Edits a node table in NodeGrid and prepares scenario runs for the Fund form. Each row holds a
''' node name, X, Y, a prototype mark, the mark matched by name (column 4), the mark matched by
''' position on the scheme (column 5), a mark scenario (column 6), a coordinate scenario (column 7)
''' and a status text (column 8). Coordinates arrive from the clipboard (Button1) or are rotated
''' about the origin (Button4). Button2 rebuilds the prototype list, recomputes columns 4 and 5 and
''' fills the ik array, which Button3 reads, so Button3 first calls Button2 with its message
''' suppressed. The right-click handler records the clicked cell in i_row and i_col, which both copy
''' menu items depend on.
''' </summary>
Public Class table_k
    Dim b_act As Boolean = False
    Private Sub table_k_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing hands input back to Fund and clears s_loads_bufer, the text Button3 would
        ' otherwise put on the clipboard.
        Fund.Enabled = True
        Fund.Activate()
        s_loads_bufer = ""
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Expects lines of "node<TAB>X<TAB>Y" separated by CRLF; for each record, X and Y are
        ' written into every grid row whose column 0 equals the node text.
        Dim s_bufer As String = My.Computer.Clipboard.GetText
        Dim x, y, s3 As String
        Dim n_line As Short = 0
        Dim nj As Short = 0
        Dim i As Integer
        Dim t As Short = 0

        ' Every CRLF-terminated line must contain exactly two tabs, otherwise nothing is written.
        ' The loop stops one character early so the two-character Mid never reads past the end,
        ' and a final line without CRLF is not counted here. For "N1\t10,5\t20\r\n", nj reaches 2
        ' at the CRLF and n_line becomes 1.
        For i = 1 To Len(s_bufer) - 1
            If Mid(s_bufer, i, 1) = Chr(9) Then
                nj += 1
            End If
            If Mid(s_bufer, i, 2) = Chr(13) & Chr(10) Then
                If nj <> 2 Then
                    MsgBox("Каждая строка должна содержать номер узла, координату Х и Y !", MsgBoxStyle.Exclamation, "Ошибка")
                    Exit Sub
                End If
                n_line += 1
                nj = 0
            End If
        Next
        ' Tabs and line breaks both become "_", so every field ends in "_". For example,
        ' "N1\t10,5\t20\r\nN2\t1\t2" becomes "N1_10,5_20_N2_1_" after the trailing separator is
        ' added, and n_line counts that unterminated last line.
        s_bufer = Replace(s_bufer, Chr(9), "_")
        s_bufer = Replace(s_bufer, Chr(13) & Chr(10), "_")
        If Strings.Right(s_bufer, 1) <> "_" Then
            s_bufer = s_bufer & "_"
            n_line += 1
        End If

        ' n_line stays zero only when no CRLF line was counted and the text already ended in a
        ' separator, for example text ending in a tab.
        If n_line = 0 Then
            MsgBox("Некорректные данные !", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Ошибка")
            Exit Sub
        End If


        ' Any e or E anywhere, node names included, rejects the whole paste; this also rejects
        ' exponent forms such as 1E5.
        nj = InStr(s_bufer, "e")
        If nj > 0 Then
            MsgBox("Некорректные данные ! Присутствуют недопустимые символы.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Ошибка")
            Exit Sub
        End If

        nj = InStr(s_bufer, "E")
        If nj > 0 Then
            MsgBox("Некорректные данные ! Присутствуют недопустимые символы.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Ошибка")
            Exit Sub
        End If


        Dim n As Short = 0
        Dim ik As Short = 0


        ' Each pass consumes three fields: x receives the node name, y the X value and s3 the Y
        ' value. Commas become dots in all three, node name included. n counts records read, and
        ' ik counts grid rows changed, so a node listed in two rows adds 2.
        Do
            n += 1
            n_line = InStr(s_bufer, "_")
            ' The first field needs no zero check, because the buffer is non-empty and ends in "_"
            ' whenever a pass starts. A separator position above 50 means a field of 50 or more
            ' characters.
            If n_line > 50 Then
                MsgBox("Некорректные данные ! Слишком длинная строка.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Ошибка")
                Exit Sub
            End If


            x = Strings.Left(s_bufer, n_line - 1)
            x = Replace(x, ",", ".")
            s_bufer = Strings.Right(s_bufer, Len(s_bufer) - n_line)

            n_line = InStr(s_bufer, "_")
            If n_line > 50 Then
                MsgBox("Некорректные данные ! Слишком длинная строка.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Ошибка")
                Exit Sub
            End If

            ' A record with fewer than three fields stops parsing here. For "N5_3_", x is N5, y is
            ' 3, then the buffer is empty and InStr returns 0. Rows written by earlier records
            ' keep their new values.
            If n_line = 0 Then
                MsgBox("Некорректные данные !", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Ошибка")
                Exit Sub
            End If
            y = Strings.Left(s_bufer, n_line - 1)
            y = Replace(y, ",", ".")
            s_bufer = Strings.Right(s_bufer, Len(s_bufer) - n_line)

            n_line = InStr(s_bufer, "_")
            If n_line > 50 Then
                MsgBox("Некорректные данные ! Слишком длинная строка.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Ошибка")
                Exit Sub
            End If

            If n_line = 0 Then
                MsgBox("Некорректные данные !", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Ошибка")
                Exit Sub
            End If
            s3 = Strings.Left(s_bufer, n_line - 1)
            s3 = Replace(s3, ",", ".")
            s_bufer = Strings.Right(s_bufer, Len(s_bufer) - n_line)

            ' Matched cells take column 0's back colour, which clears any highlight left on the
            ' coordinate cells.
            For t = 0 To NodeGrid.RowCount - 1

                If NodeGrid.Item(0, t).Value.ToString = x Then
                    NodeGrid.Item(1, t).Value = y
                    NodeGrid.Item(2, t).Value = s3
                    NodeGrid.Item(1, t).Style.BackColor = NodeGrid.Item(0, t).Style.BackColor
                    NodeGrid.Item(2, t).Style.BackColor = NodeGrid.Item(0, t).Style.BackColor

                    ik += 1
                End If
            Next
            ' Looping continues only while unread text remains; the summary is shown once the
            ' buffer is fully consumed.
            If s_bufer <> "" Then
                Continue Do
            Else
                MsgBox("Общее количество узлов в буфере обмена: " & Format(n, "0") & ". Общее количество узлов, совпадающих с узлами в таблице по которым выполнена замена координат: " & Format(ik, "0"), MsgBoxStyle.Information, "Координаты")
            End If
            Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Rebuilds the prototype combo column and the point list, then fills column 4 (mark by name)
    ''' and, when both anchors are selected, column 5 and ik from positions on the scheme. The
    ''' message at the end is suppressed when Button3 clears b_soob.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim col1 As DataGridViewComboBoxColumn = NodeGrid.Columns(3)
        Dim i, k, koef, k_pos, j As Short
        Dim corx, cory, x, y, j2, j3 As Integer
        Dim s As String


        ' Taking the column out of the grid and putting it back loses its cell values. x_v keeps
        ' them by row index so they can be restored below.
        Dim x_v(NodeGrid.Rows.Count - 1) As String

        Dim s1 As String

        NodeGrid.EndEdit()

        For i = 0 To NodeGrid.Rows.Count - 1
            If NodeGrid.Item(3, i).Value <> Nothing Then
                x_v(i) = NodeGrid.Item(3, i).Value.ToString
            Else
                x_v(i) = ""
            End If
        Next
        NodeGrid.Columns.Remove(col1)
        col1.Items.Clear()

        col1.HeaderText = "Марка прототип"
        col1.MaxDropDownItems = 20
        col1.Sorted = True
        col1.ReadOnly = False
        ' Only consecutive repeats of sname are skipped; for example "A, A, B" adds A and B.
        ' Entries where f(i,37) is 11 are not added, although s1 still advances past them.
        For i = 1 To kk
            If i = 1 Then
                s1 = sname(i)
            End If
            If i > 1 Then
                If s1 = sname(i) Then
                    GoTo nxt_ish
                End If
            End If
            s1 = sname(i)
            If f(i, 37) <> 11 Then col1.Items.Add(s1)
nxt_ish:
        Next
        NodeGrid.Columns.Insert(3, col1)

        For i = 0 To NodeGrid.Rows.Count - 1
            If x_v(i) = "" Then
                NodeGrid.Item(3, i).Value = Nothing
            Else
                For k = 0 To col1.Items.Count - 1
                    If x_v(i) = col1.Items(k).ToString Then
                        NodeGrid.Item(3, i).Value = x_v(i)
                        GoTo nxt_pr
                    End If
                Next
            End If
            NodeGrid.Item(3, i).Value = Nothing
nxt_pr:
        Next

        ' The selected point text is kept so it can be reselected after the list is refilled from
        ' MS1.
        If PointComboBox.SelectedIndex >= 0 Then
            s1 = PointComboBox.Text
        Else
            s1 = ""
        End If


        PointComboBox.Items.Clear()
        ' Reading MS1 is done by moving Col and Row and then reading Text, so the current row is
        ' saved in k and restored afterwards. Rows 1 through Rows-2 are listed, leaving out the
        ' first and last rows.
        k = sh_bt.MS1.Row
        For i = 1 To sh_bt.MS1.Rows - 2
            sh_bt.MS1.Col = 0
            sh_bt.MS1.Row = i
            PointComboBox.Items.Add(sh_bt.MS1.Text)
        Next
        If k >= 0 Then
            sh_bt.MS1.Row = k
        End If

        ' If the old point is no longer listed, the selection is cleared so the anchor check below
        ' treats it as unset.
        If s1 <> "" Then
            For i = 0 To PointComboBox.Items.Count - 1
                If s1 = PointComboBox.Items.Item(i).ToString Then
                    PointComboBox.Text = s1
                    GoTo nxt_bc
                End If
            Next
            PointComboBox.SelectedIndex = -1
        End If

nxt_bc:


        ' ik records the scheme state of each row: -1 means no scheme position matched, 0 means
        ' one match, and 1 means a match whose neighbouring FoundationGrid row above or below has
        ' the same name. The array is re-created and reset on every call.
        ReDim ik(NodeGrid.Rows.Count)

        For i = 0 To NodeGrid.Rows.Count - 1
            ik(i) = -1
        Next

        ' With RadioButton3 checked, the first item containing the node name matches; for example,
        ' node "12" matches "K12" and also "120". Otherwise the item must be equal to the node
        ' name. When nothing matches, the loop finishes with k equal to Items.Count, which also
        ' holds for an empty list, and the row gets "-".
        For i = 0 To NodeGrid.Rows.Count - 1
            For k = 0 To col1.Items.Count - 1
                If RadioButton3.Checked = True Then
                    If InStr(col1.Items(k).ToString, NodeGrid.Item(0, i).Value.ToString) > 0 Then
                        NodeGrid.Item(4, i).Value = col1.Items(k).ToString
                        NodeGrid.Item(4, i).Style.BackColor = Color.White
                        GoTo nxt_m
                    End If
                Else
                    If col1.Items(k).ToString = NodeGrid.Item(0, i).Value.ToString Then
                        NodeGrid.Item(4, i).Value = col1.Items(k).ToString
                        NodeGrid.Item(4, i).Style.BackColor = Color.White
                        GoTo nxt_m
                    End If
                End If

            Next
            If k = col1.Items.Count Then
                NodeGrid.Item(4, i).Value = "-"
                NodeGrid.Item(4, i).Style.BackColor = Color.LemonChiffon
            End If
nxt_m:
        Next


        ' Without both a node and a point selected, position matching is skipped; column 5 keeps
        ' its earlier values and ik stays all -1.
        If NodeComboBox.SelectedIndex < 0 Or PointComboBox.SelectedIndex < 0 Then
            GoTo nxt_soob
        End If


        ' With MetersRadio checked, grid values are multiplied by 1000 so they can be compared
        ' with the whole-number scheme values; for example, 1.25 becomes 1250.
        If MetersRadio.Checked Then
            koef = 1000
        Else
            koef = 1
        End If

        ' corx_public and cory_public take the scaled coordinates of the anchor node row. If no
        ' row matches, they keep their previous values.
        For i = 0 To NodeGrid.Rows.Count - 1
            If NodeGrid.Item(0, i).Value.ToString = NodeComboBox.Text Then
                corx_public = Val(NodeGrid.Item(1, i).Value.ToString) * koef
                cory_public = Val(NodeGrid.Item(2, i).Value.ToString) * koef
                Exit For
            End If
        Next
        k_pos = sh_bt.MS1.Row
        j = sh_f.FoundationGrid.Row
        sh_bt.MS1.Col = 1
        ' The selected point's text is used as the MS1 row number, and its columns 1 and 2 give
        ' the point's coordinates.
        sh_bt.MS1.Row = Val(PointComboBox.Text)
        corx = Val(sh_bt.MS1.Text)
        sh_bt.MS1.Col = 2
        cory = Val(sh_bt.MS1.Text)
        If k_pos > 0 Then
            sh_bt.MS1.Row = k_pos
        End If

        For i = 0 To NodeGrid.Rows.Count - 1

            NodeGrid.Item(5, i).Value = "-"
            NodeGrid.Item(5, i).Style.BackColor = Color.LemonChiffon

            If NodeGrid.Item(1, i).Value.ToString = "-" Then
                GoTo nxt_u
            End If

            ' The node is moved relative to the anchor node and placed at the point. Anchor (10,5)
            ' m becomes (10000,5000); with the point at (200,300), node (12,5) m gives x = 12000 -
            ' 10000 + 200 = 2200 and y = 300. The result is rounded to Integer.
            x = Val(NodeGrid.Item(1, i).Value.ToString) * koef - corx_public + corx
            y = Val(NodeGrid.Item(2, i).Value.ToString) * koef - cory_public + cory

            ' Each FoundationGrid row with a positive column 1 value names an MS1 row. Its
            ' position is that MS1 row's coordinates plus the offsets in FoundationGrid columns 2
            ' and 3, and it must equal x and y exactly.
            For k = 1 To sh_f.FoundationGrid.Rows - 1
                sh_f.FoundationGrid.Col = 1
                sh_f.FoundationGrid.Row = k
                If Val(sh_f.FoundationGrid.Text) > 0 Then
                    sh_bt.MS1.Col = 1
                    sh_bt.MS1.Row = Val(sh_f.FoundationGrid.Text)
                    sh_f.FoundationGrid.Col = 2
                    j2 = Val(sh_bt.MS1.Text) + Val(sh_f.FoundationGrid.Text)
                    sh_bt.MS1.Col = 2
                    sh_f.FoundationGrid.Col = 3
                    j3 = Val(sh_bt.MS1.Text) + Val(sh_f.FoundationGrid.Text)
                    If x = j2 And y = j3 Then
                        sh_f.FoundationGrid.Col = 0
                        ik(i) = 0
                        NodeGrid.Item(5, i).Value = sh_f.FoundationGrid.Text

                        ' Green marks agreement between the name and position matches. Coral marks
                        ' two different marks. When there is no name match, column 4 stays
                        ' LemonChiffon.
                        If NodeGrid.Item(5, i).Value = NodeGrid.Item(4, i).Value Then

                            NodeGrid.Item(5, i).Style.BackColor = Color.PaleGreen
                            NodeGrid.Item(4, i).Style.BackColor = Color.PaleGreen
                        Else
                            If NodeGrid.Item(4, i).Value.ToString = "-" Then
                                NodeGrid.Item(4, i).Style.BackColor = Color.LemonChiffon
                            Else
                                NodeGrid.Item(5, i).Style.BackColor = Color.Coral
                                NodeGrid.Item(4, i).Style.BackColor = Color.Coral
                            End If
                        End If

                        ' A FoundationGrid row with the same column 0 text directly below or above
                        ' the match sets ik to 1. At k = 1 there is no row above to check.
                        sh_f.FoundationGrid.Col = 0
                        s = sh_f.FoundationGrid.Text
                        If k < sh_f.FoundationGrid.Rows - 1 Then
                            sh_f.FoundationGrid.Row = k + 1
                            s1 = sh_f.FoundationGrid.Text
                        Else
                            s1 = ""
                        End If


                        If s = s1 Then
                            ik(i) = 1
                        End If
                        If k = 1 Then
                            GoTo nxt_u
                        End If
                        sh_f.FoundationGrid.Row = k - 1
                        s1 = sh_f.FoundationGrid.Text
                        If s = s1 Then
                            ik(i) = 1
                        End If

                        GoTo nxt_u
                    End If
                Else

                End If
            Next

            ' Reached only when no FoundationGrid row sits at the computed position.
            NodeGrid.Item(5, i).Style.BackColor = Color.LemonChiffon
            NodeGrid.Item(5, i).Value = "-"
nxt_u:
        Next
        ' Restores the current rows of both grids, which the cell reads above moved.
        If k_pos >= 0 Then
            sh_bt.MS1.Row = k_pos
        End If

        If j >= 0 Then
            sh_f.FoundationGrid.Row = j
        End If

nxt_soob:
        If b_soob = True Then
            MsgBox("Таблица обновлена", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Ошибка")
        End If

    End Sub
    ''' <summary>
    ''' i_row and i_col are set by a right-click and read by both copy menu handlers.
    ''' </summary>
    Dim i_row, i_col As Short
    Dim b_soob As Boolean = True
    Dim ik() As Short
    ''' <summary>
    ''' The menu appears only for a non-empty cell in column 3, 6 or 7. It is reset first so clicks
    ''' elsewhere show no menu. The "selected" item is enabled only when more than one row is
    ''' selected.
    ''' </summary>
    Private Sub NodeGrid_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles NodeGrid.CellMouseDown
        '   Если правая  кнопка мыши
        NodeGrid.ContextMenuStrip = Nothing
        If e.Button = Windows.Forms.MouseButtons.Right Then
            NodeGrid.EndEdit()
            '  Индекс строки, попавшей в фокус
            i_col = e.ColumnIndex
            i_row = e.RowIndex
            '  Если индекс больше либо равен нулю, то есть клик был в строке, а не в заголовке таблицы
            If i_col < 0 Or i_row < 0 Then
                NodeGrid.ContextMenuStrip = Nothing
                Exit Sub
            End If

            If i_col = 3 Or i_col = 6 Or i_col = 7 Then
                If NodeGrid.Item(i_col, i_row).Value <> Nothing Then
                    NodeGrid.ContextMenuStrip = ContextMenuStrip1
                    If NodeGrid.SelectedRows.Count > 1 Then
                        m_prim_sel.Enabled = True
                    Else
                        m_prim_sel.Enabled = False
                    End If
                Else
                    NodeGrid.ContextMenuStrip = Nothing

                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies the right-clicked cell's value into the same column of every row.
    ''' </summary>
    Private Sub m_prim_vse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_prim_vse.Click
        Dim t As Short
        For t = 0 To NodeGrid.Rows.Count - 1
            NodeGrid.Item(i_col, t).Value = NodeGrid.Item(i_col, i_row).Value
        Next

    End Sub


    ''' <summary>
    ''' Checks every row's scenarios. Only if no error is found does it hand the run to Fund. The
    ''' status cell holds one message per row, so a later check overwrites an earlier one on the
    ''' same row.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '   нажатие кнопки выполнить сценарии
        Dim i, j, k, x1, j1, j2 As Short
        Dim s As String

        Dim b_error As Boolean = False


        '   обновляем таблицу без вывода сообщения
        NodeGrid.EndEdit()
        b_soob = False
        Button2_Click(Button2, New EventArgs)

        b_soob = True

        For i = 0 To NodeGrid.Rows.Count - 1
            NodeGrid.Item(8, i).Value = "нет ошибок"
            NodeGrid.Item(8, i).Style.BackColor = NodeGrid.Item(0, i).Style.BackColor
        Next

        '  проверку на повтор узлов или марок по имени выполняем только в таблице, а не на схеме

        For i = 0 To NodeGrid.Rows.Count - 1
            ' Each pair of rows is compared once. Equal column 4 marks (other than "-") or equal
            ' node names flag both rows.
            j1 = i + 1
            j2 = NodeGrid.Rows.Count - 1
            For j = j1 To j2

                If NodeGrid.Item(4, i).Value = NodeGrid.Item(4, j).Value And NodeGrid.Item(4, i).Value.ToString <> "-" Then
                    NodeGrid.Item(8, i).Value = "марка по названию встречается в списке больше одного раза"
                    NodeGrid.Item(8, i).Style.BackColor = Color.Coral
                    NodeGrid.Item(8, j).Value = "марка по названию встречается в списке больше одного раза"
                    NodeGrid.Item(8, j).Style.BackColor = Color.Coral
                    b_error = True
                End If
                If NodeGrid.Item(0, i).Value = NodeGrid.Item(0, j).Value Then
                    NodeGrid.Item(8, i).Value = "узел встречается в списке больше одного раза"
                    NodeGrid.Item(8, i).Style.BackColor = Color.Coral
                    NodeGrid.Item(8, j).Value = "узел встречается в списке больше одного раза"
                    NodeGrid.Item(8, j).Style.BackColor = Color.Coral
                    b_error = True
                End If

            Next
        Next

        ' A coordinate scenario without a mark scenario is an error unless it contains "[2]".
        For i = 0 To NodeGrid.Rows.Count - 1

            If NodeGrid.Item(6, i).Value = Nothing And NodeGrid.Item(7, i).Value <> Nothing Then
                If InStr(NodeGrid.Item(7, i).Value.ToString, "[2]") > 0 Then
                    GoTo nxt_i
                End If
                NodeGrid.Item(8, i).Value = "не выбран сценарий по нагрузке"
                NodeGrid.Item(8, i).Style.BackColor = Color.Coral
                b_error = True

                GoTo nxt_k
            End If
            If NodeGrid.Item(6, i).Value = Nothing Then GoTo nxt_k

            s = NodeGrid.Item(6, i).Value.ToString

            ' "[1]" needs a prototype in column 3, and the node name must not already exist in
            ' sname.
            If InStr(s, "[1]") > 0 Then

                '   Добавление марки на схему
                If NodeGrid.Item(3, i).Value = Nothing Then
                    NodeGrid.Item(8, i).Value = "не выбрана марка прототип"
                    NodeGrid.Item(8, i).Style.BackColor = Color.Coral
                    b_error = True

                End If

                '   проверяем наличие марки с таким именем уже не существет
                For k = 1 To kk
                    If sname(k) = NodeGrid.Item(0, i).Value.ToString Then
                        NodeGrid.Item(8, i).Value = "марка " & sname(k) & " уже существует"
                        NodeGrid.Item(8, i).Style.BackColor = Color.Coral
                        b_error = True
                        Exit For
                    End If
                Next
                GoTo nxt_k
            End If

            ' "[2]" and "[4]" need a match by name. "[3]" and "[5]" below need a match on the
            ' scheme and ik other than 1. Both groups fail when f(k,122) is 1 for the matched
            ' mark; the message calls the mark fixed.
            If InStr(s, "[2]") > 0 Or InStr(s, "[4]") > 0 Then

                '  переименование марки и изменение её параметров
                If NodeGrid.Item(4, i).Value = "-" Then
                    NodeGrid.Item(8, i).Value = "не найдена марка по названию"
                    NodeGrid.Item(8, i).Style.BackColor = Color.Coral
                    b_error = True

                End If
                For k = 1 To kk
                    If sname(k) = NodeGrid.Item(4, i).Value.ToString And f(k, 122) = 1 Then
                        NodeGrid.Item(8, i).Value = "Марка " & sname(k) & " зафиксирована"
                        NodeGrid.Item(8, i).Style.BackColor = Color.Coral
                        b_error = True
                        Exit For
                    End If
                Next
                GoTo nxt_k


            End If
            If InStr(s, "[3]") > 0 Or InStr(s, "[5]") > 0 Then
                '  перемещение марки на схеме
                If NodeGrid.Item(5, i).Value = "-" Then

                    NodeGrid.Item(8, i).Value = "не найдена марка по схеме"
                    NodeGrid.Item(8, i).Style.BackColor = Color.Coral
                    b_error = True
                End If
                If ik(i) = 1 Then
                    NodeGrid.Item(8, i).Value = "марка имеет копии на схеме"
                    NodeGrid.Item(8, i).Style.BackColor = Color.Coral
                    b_error = True
                End If
                For k = 1 To kk
                    If sname(k) = NodeGrid.Item(5, i).Value.ToString And f(k, 122) = 1 Then
                        NodeGrid.Item(8, i).Value = "Марка " & sname(k) & " зафиксирована"
                        NodeGrid.Item(8, i).Style.BackColor = Color.Coral
                        b_error = True
                        Exit For
                    End If
                Next
                GoTo nxt_k
            End If
' Coordinate scenarios: an empty cell or one containing "[2]" needs nothing more. "[1]" needs both
' anchors, coordinates, and ik below 0, meaning the computed position is still free. Any other
' value is not checked further.
nxt_k:
            If NodeGrid.Item(7, i).Value = Nothing Then
                '  нет сценария по координатам
                GoTo nxt_i
            End If
            If InStr(NodeGrid.Item(7, i).Value.ToString, "[2]") > 0 Then
                '  не перемещать марку на новые координаты
                GoTo nxt_i
            End If

            If NodeComboBox.SelectedIndex < 0 Or PointComboBox.SelectedIndex < 0 Then
                NodeGrid.Item(8, i).Value = "не задана привязка базовой точки к узлу"
                NodeGrid.Item(8, i).Style.BackColor = Color.Coral
                b_error = True
                GoTo nxt_i
            End If


            '   Задание нового положения марки по введенным координатам узла
            If InStr(NodeGrid.Item(7, i).Value.ToString, "[1]") > 0 Then
                If NodeGrid.Item(1, i).Value = "-" Then
                    NodeGrid.Item(8, i).Value = "нет координат для узла"
                    NodeGrid.Item(8, i).Style.BackColor = Color.Coral
                    b_error = True
                    GoTo nxt_i
                End If
                If ik(i) >= 0 Then
                    NodeGrid.Item(8, i).Value = "по заданным координатам марка уже размещена на схеме"
                    NodeGrid.Item(8, i).Style.BackColor = Color.Coral
                    b_error = True
                    GoTo nxt_i
                End If
            Else
                GoTo nxt_i

            End If

            ' For "[1]" the node name is looked up, for "[2]" and "[4]" the mark by name. The scan
            ' fails when any FoundationGrid row with that name has a non-zero column 1, or when
            ' more than one row has that name; for example, two rows with column 1 equal to 0 give
            ' j2 = 2.
            If InStr(NodeGrid.Item(6, i).Value.ToString, "[1]") > 0 Or InStr(NodeGrid.Item(6, i).Value.ToString, "[2]") > 0 Or InStr(NodeGrid.Item(6, i).Value.ToString, "[4]") > 0 Then
                If InStr(NodeGrid.Item(6, i).Value.ToString, "[1]") > 0 Then
                    s = NodeGrid.Item(0, i).Value.ToString
                Else
                    s = NodeGrid.Item(4, i).Value.ToString
                End If
                k = sh_bt.MS1.Row
                x1 = sh_f.FoundationGrid.Row
                j2 = 0
                j = 0
                For j1 = 1 To sh_f.FoundationGrid.Rows - 1
                    sh_f.FoundationGrid.Col = 0
                    sh_f.FoundationGrid.Row = j1
                    If s = sh_f.FoundationGrid.Text Then
                        j2 += 1
                        sh_f.FoundationGrid.Col = 1
                        If Val(sh_f.FoundationGrid.Text) <> 0 Then j = 1
                    End If
                    If j = 1 Then
                        NodeGrid.Item(8, i).Value = "марка " & s & " уже размещена на схеме"
                        NodeGrid.Item(8, i).Style.BackColor = Color.Coral
                        b_error = True
                        Exit For
                    End If
                    If j2 > 1 Then
                        NodeGrid.Item(8, i).Value = "марка " & s & " имеет копии на схеме"
                        NodeGrid.Item(8, i).Style.BackColor = Color.Coral
                        b_error = True
                        Exit For

                    End If

                Next
                If k >= 0 Then sh_bt.MS1.Row = k
                If x1 >= 0 Then sh_f.FoundationGrid.Row = x1
            End If

nxt_i:
        Next

        ' Any error stops here, before the clipboard, b_loads or Fund's timer are touched.
        If b_error Then


            MsgBox("В таблице не заданы все данные для выполнения сценариев.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Сценарии")
            Exit Sub
        End If

        ' A clipboard failure jumps to err_bufer, leaving b_loads unset and the form visible.
        On Error GoTo err_bufer
        My.Computer.Clipboard.SetText(s_loads_bufer)
        On Error GoTo 0
        b_loads = True

        Fund.Timer1.Enabled = True

        ' Hiding rather than closing keeps the grid and skips FormClosing, so s_loads_bufer is not
        ' cleared. The progress maximum is set from the row count.
        Me.Visible = False

        Fund.Activate()
        Fund.ProgressIndicator.Value = 0
        Fund.ProgressIndicator.Maximum = NodeGrid.Rows.Count - 1
        Fund.ProgressIndicator.Visible = True
        Fund.FlexGrid.Visible = False
        Exit Sub
err_bufer:
        MsgBox("Ошибка доступа к буферу обмена.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Буфер обмена")
    End Sub

    ''' <summary>
    ''' Rotates every row's X and Y clockwise about (0,0). It measures each point's angle clockwise
    ''' from the +Y axis, adds the requested angle, and rebuilds the point as X = r·sin, Y = r·cos.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim k As Short
        Dim ang As Single
        Dim x, y, alf As Single
        Dim r As Double
        Dim kr, i As Short
        Dim ang_2 As String

        k = MsgBox("Команда выполняет поворот координат на заданный угол по часовой стрелке вокруг точки с координатами 0,0. " & "Продолжить выполнение команды ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Поворот")
        If k = vbNo Then Exit Sub


        ' The first comma becomes a dot so Val reads it as a decimal separator. Values outside
        ' 0–360 are rejected, and empty input gives 0.
        ang_2 = InputBox("Задайте угол поворота от 0 до 360 градусов:", "Поворот", "")
        i = InStr(1, ang_2, ",")
        If i > 0 Then
            ang_2 = Strings.Left(ang_2, i - 1) & "." & Strings.Right(ang_2, Len(ang_2) - i)
        End If
        If Val(ang_2) < 0 Or Val(ang_2) > 360 Then
            MsgBox("Заданное значение вне диапазона 0-360.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Поворот")
            Exit Sub
        End If


        kr = NodeGrid.Rows.Count - 1

        For k = 0 To kr
            x = Val(NodeGrid.Item(1, k).Value.ToString)
            y = Val(NodeGrid.Item(2, k).Value.ToString)
            ' Points at the origin, and rows whose text Val reads as 0 (such as "-"), are left
            ' unchanged.
            If x = 0 And y = 0 Then GoTo nxt_k

            ' r = |y| / cos(atan(|x|/|y|)) is the distance from the origin; for (3,4), atan(0.75)
            ' has cosine 0.8, so r = 4 / 0.8 = 5.
            If y <> 0 Then
                r = Math.Abs(y) / Math.Cos(Math.Atan(Math.Abs(x) / Math.Abs(y)))
            Else
                r = Math.Abs(x)
            End If

            ang = 0
            alf = 0
            ' The branches turn the acute atan angle into a clockwise bearing for each quadrant.
            ' For example, (10,-10) gives 45° + 90° = 135°, and (-10,10) gives 45° + 270° = 315°.
            ' Rotating (0,10) by 90 gives ang = 90°, so the point becomes (10,0).
            If y <> 0 Then
                If y > 0 And x >= 0 Or y < 0 And x <= 0 Then
                    ang = Val(ang_2) * Math.PI / 180 + Math.Atan(Math.Abs(x) / Math.Abs(y))
                Else
                    If x <> 0 Then
                        ang = Val(ang_2) * Math.PI / 180 + Math.Atan(Math.Abs(y) / Math.Abs(x))
                    End If
                    alf = 1
                End If
                If y < 0 And x > 0 Then
                    ang = ang + Math.PI / 2
                End If
                If y < 0 And x <= 0 Then
                    ang = ang + Math.PI
                End If
                If y > 0 And x < 0 Then
                    ang = ang + 3 * Math.PI / 2
                End If

                If alf = 1 And x = 0 Then GoTo RP1
                GoTo nxt_ug



            Else
                ' On the X axis the bearing is 90°, or 270° when x is negative. For example, (5,0)
                ' rotated by 90° becomes (0,-5).
                ang = Val(ang_2) * Math.PI / 180 + Math.PI / 2
                If x < 0 Then
                    ang = ang + Math.PI
                End If
                GoTo nxt_ug
            End If

RP1:
            ang = ang + Val(ang_2) * Math.PI / 180 + Math.PI
nxt_ug:

            x = Math.Sin(ang) * r


            ' Meters are written with up to three decimals and a dot separator; millimetres are
            ' written as whole numbers.
            If MetersRadio.Checked Then
                NodeGrid.Item(1, k).Value = Format(x, "0.0##")
                NodeGrid.Item(1, k).Value = Replace(NodeGrid.Item(1, k).Value.ToString, ",", ".")
            End If
            If MillimetersRadio.Checked Then NodeGrid.Item(1, k).Value = Format(x, "0")

            y = Math.Cos(ang) * r

            If MetersRadio.Checked Then
                NodeGrid.Item(2, k).Value = Format(y, "0.0##")
                NodeGrid.Item(2, k).Value = Replace(NodeGrid.Item(2, k).Value.ToString, ",", ".")
            End If
            If MillimetersRadio.Checked Then NodeGrid.Item(2, k).Value = Format(y, "0")
nxt_k:
        Next

        MsgBox("Поворот выполнен успешно", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Поворот")

    End Sub

    ''' <summary>
    ''' Copies the right-clicked value only into rows whose column 0 cell is selected.
    ''' </summary>
    Private Sub m_prim_sel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_prim_sel.Click
        Dim t As Short
        For t = 0 To NodeGrid.Rows.Count - 1
            If NodeGrid.Item(0, t).Selected = True Then
                NodeGrid.Item(i_col, t).Value = NodeGrid.Item(i_col, i_row).Value
            End If
        Next

    End Sub

    Private Sub table_k_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated


    End Sub

    Private Sub table_k_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub NodeGrid_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles NodeGrid.DataError

    End Sub

    Private Sub NodeGrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles NodeGrid.CellContentClick

    End Sub

    ''' <summary>
    ''' Column 6 cannot be edited once column 8 (ColumnIndex + 2) of the same row reads "Выполнено".
    ''' </summary>
    Private Sub NodeGrid_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles NodeGrid.CellBeginEdit
        If NodeGrid.Columns(e.ColumnIndex).Index = 6 Then
            If NodeGrid.Item(e.ColumnIndex + 2, e.RowIndex).Value = "Выполнено" Then

                e.Cancel = True
                MsgBox("Сценарий уже выполнен.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Сценарий")

            End If
        End If
    End Sub
End Class
