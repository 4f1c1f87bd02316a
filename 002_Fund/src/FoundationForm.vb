' Edits a table of foundation positions with eight columns: mark, base point, X and Y offsets,
' settlement, influence radius, roll and mirror, as captioned in FormatString. On activation the
' grid is rebuilt from the global sname list. Rows the user already entered are kept through a
' BufferGrid snapshot, and ish_f records which sname index each grid row belongs to, so every copy
' or delete must move ish_f together with the cells. Double-click or Enter edits columns 1–3 and 7
' and clears the result columns 4–6. ms_color repaints stripes, the selected row held in the
' shared ims11row, and error rows. Closing checks rows for coinciding coordinates taken from
' sh_bt.MS1, and Button1 writes the table with related global arrays to an export file.
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class sh_f
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Repaints all eight cells of every data row. CellBackColor applies only to the cell selected
    ''' by Row/Col, so the cursor is walked over each cell and then restored. Rows alternate between
    ''' white and a second OLE colour. The row equal to ims11row is painted grey. A row whose column
    ''' 4 reads "Ошибка" ("error") is red from column 4 to column 7.
    ''' </summary>
    Private Sub ms_color()

        Dim j As Short
        Dim i As Short
        Dim Flewon As Short
        Dim row As Short
        Dim col As Short
        Dim sb As Short = 0

        ' Only the header row exists, so there is nothing to paint and the cursor is left alone.
        If FoundationGrid.Rows = 1 Then Exit Sub
        FoundationGrid.Visible = False
        ' Saved because the loop below moves the grid cursor onto every cell.
        row = FoundationGrid.Row
        col = FoundationGrid.Col

        sb = 0
        For j = 1 To FoundationGrid.Rows - 1
            FoundationGrid.Row = j
            ' Reset for each row, so the red marking cannot carry into the next row. Columns run
            ' in ascending order, so columns 0–3 are painted before column 4 is tested and keep
            ' their normal colour.
            Flewon = 0
            For i = 0 To 7
                FoundationGrid.Col = i
                If sb = 0 Then
                    FoundationGrid.CellBackColor = Color.White
                Else
                    FoundationGrid.CellBackColor = ColorTranslator.FromOle(10987475)
                End If
                ' Tested after the stripe so grey overrides it. The red checks come later and
                ' override grey.
                If FoundationGrid.Row = ims11row Then
                    FoundationGrid.CellBackColor = ColorTranslator.FromOle(12632256)
                End If
                If i = 4 And FoundationGrid.Text = "Ошибка" Then
                    FoundationGrid.CellBackColor = Color.Red
                    Flewon = 1
                End If

                If i > 4 And Flewon = 1 Then
                    FoundationGrid.CellBackColor = Color.Red
                End If

            Next i
            ' Flips the stripe once per row: row 1 white, row 2 the alternate colour, row 3 white
            ' again, and so on.
            If sb = 0 Then sb = 1 Else sb = 0
        Next j
        FoundationGrid.Row = row
        FoundationGrid.Col = col
        FoundationGrid.Visible = True
    End Sub
    Private Sub FoundationGrid_ClickEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FoundationGrid.ClickEvent
        ' ims11row is the shared selected row that ms_color paints grey and that Activated and
        ' DblClick also set or restore.
        ims11row = FoundationGrid.Row
        FoundationGrid.Visible = False
        ms_color()
        FoundationGrid.Visible = True
        FoundationGrid.Row = ims11row
    End Sub
    Private Sub FoundationGrid_KeyPressEvent(ByVal eventSender As Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles FoundationGrid.KeyPressEvent
        ' keyAscii 13 is Enter, which opens the same cell editor as a double-click.
        If eventArgs.keyAscii = 13 Then
            FoundationGrid_DblClick(FoundationGrid, New System.EventArgs())
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid so that it holds one group of rows for each entry of sname from 1 to kk,
    ''' keeping what the user typed earlier. It also restores the cursor, the selected row and the
    ''' scroll position. Any runtime error goes to L0.
    ''' </summary>
    Private Sub FoundationForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim row As Short
        Dim col As Short
        Dim trwo As Short
        Dim rw2 As Short
        Dim lrw2 As Short
        Dim fo As Short
        Dim fou As Short
        On Error GoTo L0
        FoundationGrid.Visible = False
        row = FoundationGrid.Row
        trwo = FoundationGrid.TopRow
        col = FoundationGrid.Col
        ' Snapshot of all current rows. FoundationGrid is cut back to its header row next, so the
        ' buffer is the only place the earlier entries survive.
        BufferGrid.Rows = FoundationGrid.Rows
        For i = 1 To FoundationGrid.Rows - 1
            FoundationGrid.Row = i
            BufferGrid.Row = i
            For j = 0 To 7
                FoundationGrid.Col = j
                BufferGrid.Col = j
                BufferGrid.Text = FoundationGrid.Text
            Next j

        Next i
        FoundationGrid.Rows = 1
        k = 1
        ' For each index, a placeholder row with the mark and blank columns is written first. Each
        ' BufferGrid row whose column 0 equals that mark then fills columns 1–7. The first match
        ' fills the placeholder (fou = 0) and each later match adds a row, so two buffered rows
        ' for one mark give two grid rows, both with the same ish_f value.
        For i = 1 To kk
            ' Rows grow by one only when the write position k passes the current end.
            If FoundationGrid.Rows < k + 1 Then FoundationGrid.Rows = FoundationGrid.Rows + 1
            FoundationGrid.Row = k
            k = k + 1
            FoundationGrid.Col = 0
            FoundationGrid.Text = sname(i)
            ' Maps grid row k-1 to sname index i. Command2, Command3 and Button1 rely on this map
            ' staying aligned with the rows.
            ish_f(k - 1) = i
            FoundationGrid.Col = 1
            FoundationGrid.Text = ""
            FoundationGrid.Col = 2
            FoundationGrid.Text = ""
            FoundationGrid.Col = 3
            FoundationGrid.Text = ""
            FoundationGrid.Col = 4
            FoundationGrid.Text = ""
            FoundationGrid.Col = 5
            FoundationGrid.Text = ""
            FoundationGrid.Col = 6
            FoundationGrid.Text = ""
            FoundationGrid.Col = 7
            FoundationGrid.Text = ""
            fou = 0
            For lrw2 = 1 To BufferGrid.Rows - 1
                BufferGrid.Row = lrw2
                BufferGrid.Col = 0
                If BufferGrid.Text = sname(i) Then
                    If fou = 1 Then
                        If FoundationGrid.Rows < k + 1 Then FoundationGrid.Rows = FoundationGrid.Rows + 1
                        FoundationGrid.Row = k
                        k = k + 1
                        FoundationGrid.Col = 0
                        FoundationGrid.Text = sname(i)
                        ish_f(k - 1) = i
                        FoundationGrid.Col = 1
                        FoundationGrid.Text = ""
                        FoundationGrid.Col = 2
                        FoundationGrid.Text = ""
                        FoundationGrid.Col = 3
                        FoundationGrid.Text = ""
                        FoundationGrid.Col = 4
                        FoundationGrid.Text = ""
                        FoundationGrid.Col = 5
                        FoundationGrid.Text = ""
                        FoundationGrid.Col = 6
                        FoundationGrid.Text = ""
                        FoundationGrid.Col = 7
                        FoundationGrid.Text = ""
                    End If
                    BufferGrid.Col = 1
                    FoundationGrid.Col = 1
                    FoundationGrid.Text = BufferGrid.Text
                    BufferGrid.Col = 2
                    FoundationGrid.Col = 2
                    FoundationGrid.Text = BufferGrid.Text
                    BufferGrid.Col = 3
                    FoundationGrid.Col = 3
                    FoundationGrid.Text = BufferGrid.Text
                    BufferGrid.Col = 4
                    FoundationGrid.Col = 4
                    FoundationGrid.Text = BufferGrid.Text
                    BufferGrid.Col = 5
                    FoundationGrid.Col = 5
                    FoundationGrid.Text = BufferGrid.Text
                    BufferGrid.Col = 6
                    FoundationGrid.Col = 6
                    FoundationGrid.Text = BufferGrid.Text
                    BufferGrid.Col = 7
                    FoundationGrid.Col = 7
                    FoundationGrid.Text = BufferGrid.Text
                    fou = 1
                End If
            Next lrw2
            ' Advances the For variable past consecutive equal names, so a repeated run of sname
            ' gets one group of rows, not one per entry. Example: if sname(3) and sname(4) are
            ' equal, i becomes 4 here and Next moves on to 5, and ish_f keeps 3 for that group.
            Do While i < kk
                If sname(i) = sname(i + 1) Then
                    i = i + 1
                Else
                    Exit Do
                End If
            Loop
        Next i
        ' The old cursor row is reapplied only if the rebuilt grid still has that many rows.
        If FoundationGrid.Rows > 1 Then
            If FoundationGrid.Rows >= row + 1 Then FoundationGrid.Row = row
            FoundationGrid.Col = col
        End If
        If ims11row <= FoundationGrid.Rows - 1 Then FoundationGrid.Row = ims11row
        ms_color()
        FoundationGrid.Visible = True
        Activate()
        ' Sets the header captions in row 0 once the rows are in place.
        FoundationGrid.FormatString = "Марка фундамента|Базовая точка|Привязка Х, мм|Привязка Y, мм|Осадка, мм|Радиус влияния, м|Крен (Ма/Мb)          |Зеркало"
        ' Restores the scroll position saved before the rebuild.
        If FoundationGrid.Row >= 1 Then FoundationGrid.TopRow = trwo

        Exit Sub
L0:
        ' Reached on any runtime error in the rebuild. The message asks the user to check that
        ' base points and boreholes are set.
        MsgBox("Ошибка исполнения - проверьте заданы ли базовые точки и скважины.", MsgBoxStyle.Critical, "Сообщение")
    End Sub

    Private Sub FoundationForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub
    ''' <summary>
    ''' Unless Fund.ReportTextBox reads "exit", each pair of rows i&lt;j is compared to find two
    ''' foundations at the same place. If one is found the user may keep editing, which cancels the
    ''' close and moves to row i. After the check, the form is hidden and the close is cancelled
    ''' unless exiting, so the form can be shown again. PlanForm is re-enabled in every case.
    ''' </summary>
    Private Sub FoundationForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim row As Short
        Dim i As Short
        Dim j As Short
        Dim pfi1 As String
        Dim ptr1 As String
        Dim prwo As String
        Dim pcol As String
        Dim pfi2 As String
        Dim ptr2 As String

        Dim px2 As String
        Dim py2 As String
        Dim msg As Short
        Dim iw As Short
        Dim px3 As Long
        Dim py3 As Long
        Dim px33 As Long
        Dim py33 As Long
        Dim is_sbros As Short


        If My.Forms.Fund.ReportTextBox.Text <> "exit" Then

            row = FoundationGrid.Row
            FoundationGrid.Visible = False
            FoundationGrid.Refresh()
            ' Saved because the base-point lookups below move the sh_bt.MS1 cursor. It is restored
            ' at L0 within rows 1 to Rows-2.
            iw = sh_bt.MS1.Row

            For i = 1 To FoundationGrid.Rows - 1
                FoundationGrid.Row = i
                FoundationGrid.Col = 0
                pfi1 = FoundationGrid.Text
                FoundationGrid.Col = 1
                ptr1 = FoundationGrid.Text
                ' Val reads only the leading number, so a base point such as "3*" or "3#" still
                ' looks up row 3 of sh_bt.MS1. Columns 1 and 2 of that row are read as the point's
                ' X and Y.
                If Val(ptr1) <> 0 Then
                    sh_bt.MS1.Row = Val(ptr1)
                    sh_bt.MS1.Col = 1
                    px3 = Val(sh_bt.MS1.Text)
                    sh_bt.MS1.Col = 2
                    py3 = Val(sh_bt.MS1.Text)
                End If
                FoundationGrid.Col = 2
                px2 = FoundationGrid.Text
                FoundationGrid.Col = 3
                py2 = FoundationGrid.Text
                For j = i + 1 To FoundationGrid.Rows - 1
                    FoundationGrid.Row = j
                    FoundationGrid.Col = 0
                    pfi2 = FoundationGrid.Text
                    FoundationGrid.Col = 1
                    ptr2 = FoundationGrid.Text
                    If Val(ptr2) <> 0 Then
                        sh_bt.MS1.Row = Val(ptr2)
                        sh_bt.MS1.Col = 1
                        px33 = Val(sh_bt.MS1.Text)
                        sh_bt.MS1.Col = 2
                        py33 = Val(sh_bt.MS1.Text)
                    End If
                    FoundationGrid.Col = 2
                    prwo = FoundationGrid.Text
                    FoundationGrid.Col = 3
                    pcol = FoundationGrid.Text
                    ' A pair matches if it has the same base-point text and the same offset text,
                    ' or if base XY plus offset is equal. Example: base 2 at (1000,500) with
                    ' offset (0,0), and base 3 at (400,500) with offset (600,0), both give
                    ' (1000,500). Both base points must be positive.
                    If ((ptr1 = ptr2 And px2 = prwo And py2 = pcol) Or ((px3 + Val(px2)) = (px33 + Val(prwo)) And (py3 + Val(py2)) = (py33 + Val(pcol)))) And Val(ptr1) > 0 And Val(ptr2) > 0 Then
                        FoundationGrid.Visible = True
                        is_sbros = MsgBox("Внимание! В таблице обнаружены фундаменты с одинаковыми координатами: " & pfi1 & "/" & ptr1 & "/" & px2 & "/" & py2 & " и " & pfi2 & "/" & ptr2 & "/" & prwo & "/" & pcol & ". Для корректной работы программы необходимо устранить эту ошибку. Оставить таблицу открытой для редактирования ?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Проверка таблицы")
                        If is_sbros = MsgBoxResult.Yes Then
                            ' Cancelling the close keeps the form open, scrolled to and focused on
                            ' the first row of the pair.
                            e.Cancel = True
                            FoundationGrid.TopRow = i
                            FoundationGrid.Row = i
                            Exit Sub
                        Else
                            ' Leaves both loops, so only the first coinciding pair is reported
                            ' when the user chooses No.
                            GoTo L0
                        End If

                    End If
                Next j
            Next i
L0:
            If row > 0 And row <= FoundationGrid.Rows - 1 Then FoundationGrid.Row = row
            If iw > 0 And iw <= sh_bt.MS1.Rows - 2 Then sh_bt.MS1.Row = iw

        End If
        FoundationGrid.Visible = True
        ' The form is hidden in both cases. Unless exiting, the close is also cancelled so that
        ' the same instance stays alive.
        Me.Visible = False
        If My.Forms.Fund.ReportTextBox.Text <> "exit" Then
            e.Cancel = True
            PlanForm.Activate()
        End If
        PlanForm.Enabled = True
    End Sub
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click


        ' Only enables PlanForm.Timer1; this handler does nothing else.
        PlanForm.Timer1.Enabled = True


    End Sub
    ''' <summary>
    ''' Inserts a copy of the selected row directly below it after confirmation. The grid is limited
    ''' to 1000 rows, header included.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click

        Dim j As Short
        Dim i As String
        Dim fi1 As String
        Dim ptr1 As String
        Dim prwo As String
        Dim pcol As String
        Dim k As String
        Dim r As Short
        Dim c As Short
        Dim fdw As String
        Dim fb As String
        Dim fk As Short
        Dim msg As Short
        If FoundationGrid.Row = 0 Then Exit Sub
        If FoundationGrid.Rows = 1000 Then
            MsgBox("Достигнут предельный порог по количеству позиций.", MsgBoxStyle.Exclamation, "Копирование позиции")
            Exit Sub
        End If
        msg = MsgBox("Копировать текущую позицию ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Копирование позиции")
        If msg = MsgBoxResult.No Then Exit Sub
        FoundationGrid.Visible = False
        ' Adds one row, then shifts each row from the old last row down to the selected row one
        ' place down. The loop runs from the bottom so each source is read before it is
        ' overwritten. Example: with 4 data rows and row 2 selected, rows 4→5, 3→4 and 2→3 are
        ' moved, leaving rows 2 and 3 identical.
        FoundationGrid.Rows = FoundationGrid.Rows + 1
        r = FoundationGrid.Row
        c = FoundationGrid.Col
        For j = FoundationGrid.Rows - 1 To FoundationGrid.Row + 1 Step -1
            FoundationGrid.Row = j - 1
            FoundationGrid.Col = 0
            fi1 = FoundationGrid.Text
            FoundationGrid.Col = 1
            ptr1 = FoundationGrid.Text
            FoundationGrid.Col = 2
            prwo = FoundationGrid.Text
            FoundationGrid.Col = 3
            pcol = FoundationGrid.Text
            FoundationGrid.Col = 4
            fdw = FoundationGrid.Text
            FoundationGrid.Col = 5
            k = FoundationGrid.Text
            FoundationGrid.Col = 6
            i = FoundationGrid.Text
            FoundationGrid.Col = 7
            fb = FoundationGrid.Text
            ' The ish_f entry moves with its row, so the copy belongs to the same mark as the
            ' original.
            fk = ish_f(FoundationGrid.Row)
            FoundationGrid.Row = j
            FoundationGrid.Col = 0
            FoundationGrid.Text = fi1
            FoundationGrid.Col = 1
            FoundationGrid.Text = ptr1
            FoundationGrid.Col = 2
            FoundationGrid.Text = prwo
            FoundationGrid.Col = 3
            FoundationGrid.Text = pcol
            FoundationGrid.Col = 4
            FoundationGrid.Text = fdw
            FoundationGrid.Col = 5
            FoundationGrid.Text = k
            FoundationGrid.Col = 6
            FoundationGrid.Text = i
            FoundationGrid.Col = 7
            FoundationGrid.Text = fb
            ish_f(FoundationGrid.Row) = fk
        Next j
        FoundationGrid.Col = c
        ' Moves the cursor onto the new copy.
        FoundationGrid.Row = r + 1
        ms_color()
        FoundationGrid.Visible = True
    End Sub
    ''' <summary>
    ''' Deletes the selected row after confirmation. This is allowed only when the row directly
    ''' above or below has the same mark, so every mark keeps at least one row for Activated to
    ''' rebuild around.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click

        Dim j As Short
        Dim i As String
        Dim k As String
        Dim fi1 As String
        Dim ptr1 As String
        Dim prwo As String
        Dim pcol As String
        Dim fgo As Short
        Dim r As Short
        Dim c As Short
        Dim msg As Short
        Dim fdw As String
        Dim fb As String
        Dim fk As Short
        Dim ffm As String

        If FoundationGrid.Row = 0 Then Exit Sub
        ' A grid with only its header has nothing to delete.
        If FoundationGrid.Rows = 1 Then Exit Sub
        msg = MsgBox("Удалить текущую позицию ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Удаление позиции")
        If msg = MsgBoxResult.No Then Exit Sub
        r = FoundationGrid.Row
        c = FoundationGrid.Col
        FoundationGrid.Col = 0
        ffm = FoundationGrid.Text
        fgo = 0
        ' Row 1 has no data row above it, so only the row below can supply the matching mark.
        If FoundationGrid.Row <> 1 Then
            FoundationGrid.Row = FoundationGrid.Row - 1
            If ffm = FoundationGrid.Text Then
                fgo = 1
            End If
        End If
        ' The row below is checked only if the row above did not match and the selected row is not
        ' the last one.
        If r <> FoundationGrid.Rows - 1 And fgo = 0 Then
            FoundationGrid.Row = r + 1
            If ffm = FoundationGrid.Text Then
                fgo = 1
            End If
        End If
        If fgo = 0 Then
            MsgBox("Текущая марка фундамента единственная в списке, удаление невозможно.", MsgBoxStyle.Exclamation, "Удаление позиции")
            Exit Sub
        End If
        FoundationGrid.Visible = False
        ' Shifts every row below the deleted one up by one, overwriting it together with its ish_f
        ' entry, then drops the last row. Example: deleting row 2 of 4 data rows copies 3→2 and
        ' 4→3, and Rows goes from 5 to 4.
        For j = r + 1 To FoundationGrid.Rows - 1
            FoundationGrid.Row = j
            FoundationGrid.Col = 0
            fi1 = FoundationGrid.Text
            FoundationGrid.Col = 1
            ptr1 = FoundationGrid.Text
            FoundationGrid.Col = 2
            prwo = FoundationGrid.Text
            FoundationGrid.Col = 3
            pcol = FoundationGrid.Text
            FoundationGrid.Col = 4
            fdw = FoundationGrid.Text
            FoundationGrid.Col = 5
            i = FoundationGrid.Text
            FoundationGrid.Col = 6
            k = FoundationGrid.Text
            FoundationGrid.Col = 7
            fb = FoundationGrid.Text
            fk = ish_f(FoundationGrid.Row)
            FoundationGrid.Row = j - 1
            FoundationGrid.Col = 0
            FoundationGrid.Text = fi1
            FoundationGrid.Col = 1
            FoundationGrid.Text = ptr1
            FoundationGrid.Col = 2
            FoundationGrid.Text = prwo
            FoundationGrid.Col = 3
            FoundationGrid.Text = pcol
            FoundationGrid.Col = 4
            FoundationGrid.Text = fdw
            FoundationGrid.Col = 5
            FoundationGrid.Text = i
            FoundationGrid.Col = 6
            FoundationGrid.Text = k
            FoundationGrid.Col = 7
            FoundationGrid.Text = fb
            ish_f(FoundationGrid.Row) = fk
        Next j
        FoundationGrid.Rows = FoundationGrid.Rows - 1
        FoundationGrid.Col = c
        ' When the last row was deleted, the cursor is clamped to the new last row.
        If r > FoundationGrid.Rows - 1 Then r = FoundationGrid.Rows - 1
        FoundationGrid.Row = r
        ms_color()
        FoundationGrid.Visible = True
    End Sub

    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click
        On Error GoTo L0
        My.Computer.Clipboard.Clear()
        ' Copies the grid's rendered Picture to the clipboard as an image. Any failure shows an
        ' error message.
        My.Computer.Clipboard.SetImage(FoundationGrid.Picture)
        On Error GoTo 0
        Exit Sub
L0:
        MsgBox("Ошибка копирования таблицы в буфер обмена.", MsgBoxStyle.Exclamation, "Копирование")
        Exit Sub
    End Sub

    Private Sub FoundationGrid_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FoundationGrid.Enter
    End Sub

    ''' <summary>
    ''' Only columns 1, 2, 3 and 7 can be edited; a double-click on columns 4–6 does nothing. Column
    ''' 0 only marks the row as selected. A successful edit clears the result columns so they no
    ''' longer show values from the old input.
    ''' </summary>
    Private Sub FoundationGrid_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FoundationGrid.DblClick

        Dim j As Short
        Dim i As Short
        Dim xty As String
        Dim fi1 As Short
        Dim row2 As Short
        Dim s As String
        Dim fz As String
        On Error GoTo L1
        If FoundationGrid.Col > 3 And FoundationGrid.Col <> 7 Then
            Exit Sub
        End If
        ims11row = FoundationGrid.Row
        FoundationGrid.Visible = False
        ms_color()
        FoundationGrid.Visible = True
        j = FoundationGrid.Col
        If FoundationGrid.Col = 0 Then
            Exit Sub
        ElseIf FoundationGrid.Col = 1 Then
            ' A base-point entry takes a number with optional '*' or '#' suffixes, or a lone '*'.
            ' The number must appear in column 0 of sh_bt.MS1, rows 1 to Rows-2, and a sh_bt.MS1
            ' with only two rows is treated as having no base points.
            xty = InputBox("Задайте номер базовой точки ('*' - не прорисовывать фундамент, '*' после номера базовой точки - не учитывать при расчете относительной разности осадок, '#' после номера базовой точки - не учитывать при проверке выполнения условия (5.5) по СП22.13330.2016 и пересечения фундаментов в плане):", "Фундаменты", "")
            If sh_bt.MS1.Rows = 2 Then
                MsgBox("Не задано ни одной базовой точки!", MsgBoxStyle.Exclamation, "Базовые точки")
                Exit Sub
            End If
            ' A lone "*" is stored as typed and leaves the other columns unchanged.
            If xty = "*" Then
                FoundationGrid.Text = "*"
                Exit Sub
            End If
            row2 = sh_bt.MS1.Row
            fi1 = sh_bt.MS1.Col
            sh_bt.MS1.Col = 0
            For i = 1 To sh_bt.MS1.Rows - 2
                sh_bt.MS1.Row = i
                If Val(xty) = Val(sh_bt.MS1.Text) Then
                    ' A match jumps to L0 with xty intact. The sh_bt.MS1 cursor saved in row2/fi1
                    ' is restored there.
                    GoTo L0
                End If
            Next i
            sh_bt.MS1.Row = row2
            sh_bt.MS1.Col = fi1
            MsgBox("Базовая точка №" & Str(Val(xty)) & " не задана!", MsgBoxStyle.Critical, "Базовые точки")
            Exit Sub
        End If
L0:
        If FoundationGrid.Col = 1 Then
            sh_bt.MS1.Row = row2
            sh_bt.MS1.Col = fi1
        End If
        If FoundationGrid.Col = 2 Then
            xty = InputBox("Задайте привязку X центра фундамента к базовой точке,мм:", "Фундаменты", "")
        End If
        If FoundationGrid.Col = 3 Then
            xty = InputBox("Задайте привязку Y центра фундамента к базовой точке,мм:", "Фундаменты", "")
        End If
        If FoundationGrid.Col = 7 Then
            ' The two answers build the mirror text "", "X", "Y" or "XY". It is written at once,
            ' and because xty stays empty the handler exits below.
            i = MsgBox("Отзеркалить фундамент относительно оси Х ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Зеркало")
            If i = MsgBoxResult.Yes Then fz = "X"
            i = MsgBox("Отзеркалить фундамент относительно оси Y ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Зеркало")
            If i = MsgBoxResult.Yes Then fz = fz & "Y"
            FoundationGrid.Text = fz
        End If
        ' An empty entry, which includes Cancel, leaves the cell unchanged.
        If xty = "" Then
            Exit Sub
        End If
        fz = ""
        s = ""
        ' The entry is stored as a rounded integer: "12.6" becomes "13", and text with no leading
        ' number becomes "0".
        FoundationGrid.Text = VB6.Format(Val(xty), "0")
        If FoundationGrid.Col = 1 And InStr(xty, "*") >= 1 Then
            fz = "*"
        End If
        If FoundationGrid.Col = 1 And InStr(xty, "#") >= 1 Then
            s = "#"
        End If
        If FoundationGrid.Col = 1 Then
            ' Column 1 keeps its markers in a fixed order after the number: "5#*" is stored as
            ' "5*#".
            FoundationGrid.Text = VB6.Format(Val(xty), "0") + fz + s
        End If
        FoundationGrid.Col = 4
        FoundationGrid.Text = ""
        ' Influence radius (column 5) is kept only while os.Option5(0) is checked; settlement and
        ' roll are always cleared.
        If os.Option5(0).Checked = False Then
            FoundationGrid.Col = 5
            FoundationGrid.Text = ""
        End If
        FoundationGrid.Col = 6
        FoundationGrid.Text = ""
        FoundationGrid.Col = j
        FoundationGrid.Visible = False
        ms_color()
        FoundationGrid.Visible = True
        FoundationGrid.Focus()
        Exit Sub
L1:
        MsgBox("Ошибка исполнения - проверьте заданы ли базовые точки и скважины.", MsgBoxStyle.Critical, "Сообщение")
    End Sub

    ''' <summary>
    ''' Exports the table to TextBox1's name plus a fixed suffix in stempdir_common, writing one
    ''' value per line in WriteLine format. A write error closes the file and deletes the partial
    ''' file; an open error only shows a message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim j As Short
        Dim i As Short
        Dim pro1 As Boolean
        Dim k As Short
        Dim row As Short
        Dim col As Short
        Dim fi1 As String
        Dim s As String
        pro1 = False
        On Error GoTo L1

        j = FreeFile()
        If Microsoft.VisualBasic.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            s = My.Application.Info.DirectoryPath
        Else
            s = My.Application.Info.DirectoryPath & "\"
        End If
        If LCase(Microsoft.VisualBasic.Right(s, 4)) = "bin\" Then
            s = Microsoft.VisualBasic.Left(s, Len(s) - 4)

        End If
        s = stempdir_common
        fi1 = s & TextBox1.Text & "_fund_export_$$$.$$_"
        FileOpen(j, fi1, OpenMode.Output)
        On Error GoTo L2
        row = FoundationGrid.Row
        col = sh_bt.MS1.Row
        ' The first line is the number of data rows, so a reader knows how many seven-line row
        ' records follow.
        WriteLine(j, FoundationGrid.Rows - 1)

        For k = 1 To FoundationGrid.Rows - 1
            FoundationGrid.Row = k
            FoundationGrid.Col = 0
            WriteLine(j, FoundationGrid.Text)
            Dim px As Integer = 0, py As Integer = 0
            FoundationGrid.Col = 1
            ' A base point of "*" or one not above zero is written as is, with no base XY added.
            ' Otherwise "1" is written and the base point's coordinates are added, so a suffix
            ' such as "3*" is dropped from the file.
            If FoundationGrid.Text = "*" Or Val(FoundationGrid.Text) <= 0 Then
                WriteLine(j, FoundationGrid.Text)
            Else
                sh_bt.MS1.Row = Val(FoundationGrid.Text)
                sh_bt.MS1.Col = 1
                px = Val(sh_bt.MS1.Text)
                sh_bt.MS1.Col = 2
                py = Val(sh_bt.MS1.Text)
                WriteLine(j, "1")
            End If

11:         FoundationGrid.Col = 2
            px += Val(FoundationGrid.Text)
            FoundationGrid.Col = 3
            py += Val(FoundationGrid.Text)
            ' Absolute coordinates: base (1000,500) with offsets 300 and -200 are written as 1300
            ' and 300. Column 6 is not exported.
            WriteLine(j, Format(px, "0"))
            WriteLine(j, Format(py, "0"))
            FoundationGrid.Col = 4
            WriteLine(j, FoundationGrid.Text)
            FoundationGrid.Col = 5
            WriteLine(j, FoundationGrid.Text)
            FoundationGrid.Col = 7
            WriteLine(j, FoundationGrid.Text)
        Next k
        ' After the rows come blocks, in order: kk, 89 values of f per index, ish_f for rows 0 to
        ' Rows-1, 16 igemp values per index, 3 sfm values per index, then each sname. A reader
        ' must use this same order.
        WriteLine(j, kk)
        For k = 1 To kk
            For i = 1 To 89
                WriteLine(j, f(k, i))
            Next i
        Next k
        For k = 0 To FoundationGrid.Rows - 1
            WriteLine(j, ish_f(k))
        Next k
        For k = 1 To kk
            For i = 0 To 15
                WriteLine(j, igemp(k, i))
            Next i
        Next k
        For k = 1 To kk
            For i = 0 To 2
                WriteLine(j, sfm(k, i))
            Next i
        Next k
        For k = 1 To kk
            WriteLine(j, sname(k))
        Next k
        ' Restores both grid cursors moved by the export loop.
        If row >= 1 And row <= FoundationGrid.Rows - 1 Then FoundationGrid.Row = row
        If col >= 1 And col <= sh_bt.MS1.Rows - 2 Then sh_bt.MS1.Row = col
        FileClose(j)
        MsgBox("Схема экспортирована успешно.", MsgBoxStyle.Information, "Экспорт")
L0:
        On Error GoTo 0
        ' pro1 is set only by a write error, so only a partly written file is deleted.
        If pro1 Then
            On Error GoTo L3
            Kill(fi1)
            On Error GoTo 0
        End If
        Exit Sub
L1:
        MsgBox(Err.Description & " Ошибка экспорта - открытие файла " & fi1 & ".", MsgBoxStyle.Critical, "Экспорт схемы")
        GoTo L0
L2:
        MsgBox(Err.Description & " Ошибка экспорта - запись файла " & fi1 & ".", MsgBoxStyle.Critical, "Экспорт схемы")
        pro1 = True
        FileClose(j)
        GoTo L0
L3:
        MsgBox(Err.Description & " Ошибка удаления файла " & fi1 & ".", MsgBoxStyle.Critical, "Экспорт схемы")
        ' A failed delete shows a message and continues to the Exit Sub after Kill.
        Resume Next

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The button's back colour holds the colour chosen for imported foundations; Cancel keeps it.
        If Cdia1Color.ShowDialog() = System.Windows.Forms.DialogResult.OK Then Button2.BackColor = Cdia1Color.Color
    End Sub

    Private Sub FoundationGrid_ControlRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles FoundationGrid.ControlRemoved

    End Sub
End Class
