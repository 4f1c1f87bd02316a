''' <summary>
''' Lets the user pick one record from a table window and passes the choice back to the Fund form
''' through the shared kr_com. A double-click in either grid turns the row into a 1-based record
''' index. It either matches the first cell against sname or BriefText, or uses the row position
''' when b_table is False. It then enables Fund.Timer13 and closes the window. Two menu items switch
''' which grid is visible, and the copy command exports whichever grid is visible.
''' </summary>
Public Class table

    Private Sub table_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' This runs on every close path, including the double-click handlers, so Fund is
        ' re-enabled and activated however the window ends.
        b_table = False
        Fund.Enabled = True
        Fund.Activate()

    End Sub

    Private Sub FirstGrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles FirstGrid.CellContentClick

    End Sub

    Private Sub FirstGrid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles FirstGrid.CellContentDoubleClick

    End Sub

    Private Sub FirstGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles FirstGrid.CellDoubleClick
        Dim k As Short
        ' When b_table is True, the row is found by name, so the grid order need not match the
        ' sname array; if no name matches, kr_com keeps its earlier value.
        If b_table = True Then
            For k = 1 To kk
                If sname(k) = FirstGrid.Item(0, FirstGrid.CurrentCell.RowIndex).Value.ToString Then
                    kr_com = k
                    Exit For
                End If
            Next k
        End If

        If b_table = False Then
            ' Otherwise, grid rows are taken to follow record order, so row index 0 gives kr_com
            ' 1.
            kr_com = FirstGrid.CurrentCell.RowIndex + 1
        End If
        ' An index past kk leaves the window open without signalling Fund.
        If kr_com > kk Then Exit Sub
        b_table = False
        ' Enabling Timer13 hands the choice in kr_com back to Fund.
        Fund.Timer13.Enabled = True
        Me.Close()
    End Sub

    Private Sub AllRowsItem_Click(sender As Object, e As System.EventArgs) Handles AllRowsItem.Click
        Dim k, j As Short
        ' Visibility is also what the copy command reads to decide which grid to export.
        SecondGrid.Visible = False
        FirstGrid.Visible = True

    End Sub

    Private Sub BriefViewItem_Click(sender As Object, e As System.EventArgs) Handles BriefViewItem.Click
        Dim k, j, i, kp As Short
        Dim b0 As Boolean
        Dim ist, zs As Short
        Dim b1 As Boolean

        FirstGrid.Visible = False
        SecondGrid.Visible = True


    End Sub

    Private Sub SecondGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles SecondGrid.CellDoubleClick
        Dim k As Short
        Dim buf As String
        ' The first cell is matched against BriefText(1..kk); an unmatched row leaves kr_com
        ' unchanged, so the guard below tests whatever value it held before.
        For k = 1 To kk
            buf = BriefText(k)
            If buf = SecondGrid.Item(0, SecondGrid.CurrentCell.RowIndex).Value.ToString Then
                kr_com = k
                Exit For
            End If
        Next k
        If kr_com > kk Then Exit Sub
        b_table = False
        Fund.Timer13.Enabled = True
        Me.Close()
    End Sub

    Private Sub table_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub m_copy_t_Click(sender As Object, e As EventArgs) Handles m_copy_t.Click
        Dim i, k As Short
        Dim head, cell As String
        head = ""
        cell = ""


        ' The output is tab-separated text, with the header row first and then each data row, and
        ' every line ends in CRLF, so a spreadsheet pastes it as cells.
        If FirstGrid.Visible = True Then
            For i = 0 To FirstGrid.ColumnCount - 1 ' получаем наименования заголовков таблицы
                cell = FirstGrid.Columns(i).HeaderText
                If i <> FirstGrid.ColumnCount - 1 Then
                    head = head & cell & Chr(9)
                Else
                    head = head & cell & Chr(13) & Chr(10)
                End If
            Next i

            For i = 0 To FirstGrid.RowCount - 1 'получаем значения ячеек таблицы
                For k = 0 To FirstGrid.ColumnCount - 1
                    cell = FirstGrid.Item(k, i).Value.ToString
                    ' Column 8 may hold line breaks; turning CRLF into LF and quoting the value
                    ' keeps it in one cell, so two lines joined by CRLF become one quoted value
                    ' joined by LF.
                    If k = 8 Then
                        cell = Replace(cell, vbCrLf, vbLf)
                        cell = Chr(34) & cell & Chr(34)
                    End If

                    If k <> FirstGrid.ColumnCount - 1 Then
                        head = head & cell & Chr(9)
                    Else
                        head = head & cell & Chr(13) & Chr(10)
                    End If
                Next k
            Next i
        End If

        If SecondGrid.Visible = True Then
            For i = 0 To SecondGrid.ColumnCount - 1 ' получаем наименования заголовков таблицы
                cell = SecondGrid.Columns(i).HeaderText
                If i <> SecondGrid.ColumnCount - 1 Then
                    head = head & cell & Chr(9)
                Else
                    head = head & cell & Chr(13) & Chr(10)
                End If
            Next i

            For i = 0 To SecondGrid.RowCount - 1 'получаем значения ячеек таблицы
                For k = 0 To SecondGrid.ColumnCount - 1
                    cell = SecondGrid.Item(k, i).Value.ToString
                    If k = 8 Then
                        cell = Replace(cell, vbCrLf, vbLf)
                        cell = Chr(34) & cell & Chr(34)
                    End If

                    If k <> SecondGrid.ColumnCount - 1 Then
                        head = head & cell & Chr(9)
                    Else
                        head = head & cell & Chr(13) & Chr(10)
                    End If
                Next k
            Next i
        End If

        Try
            ' Clipboard errors are shown to the user with the exception text instead of
            ' propagating.
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(head)
            MsgBox("Таблица скопирована в буфер обмена.", MsgBoxStyle.Information, "Копирование")
        Catch ex As Exception
            MsgBox(ex.Message & " Таблица не скопирована в буфер обмена.", MsgBoxStyle.Information, "Копирование")
        End Try
    End Sub
End Class
