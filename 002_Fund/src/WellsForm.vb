' Edits two tables that tie positions to numbered base points held in sh_bt.MS1. WellGrid lists
' wells with a base point and X/Y offsets, and ElevationGrid lists elevation marks with a base
' point, offsets and a height. On activation the well list is rebuilt from skvaj.BoreholeGrid, and
' wells whose names still match keep their earlier values. Cells are edited by double-click
' through input boxes, loaded from text files, or copied and pasted as "~"-separated clipboard
' text behind a fixed header. Closing hides the form after checking that no two wells share a
' position, and both grids share one highlighted row, ims1row.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' WellGrid uses column 0 for the well name, 1 for the base point number, and 2 and 3 for the X and
''' Y offsets. ElevationGrid uses column 0 for a row number, 1 for the base point, 2 and 3 for
''' offsets, and 4 for the height. BufferGrid is only scratch space while the well list is rebuilt.
''' </summary>
Friend Class WellsForm
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Row to draw in the highlight color. Both grids set and read it, so a click in one grid also
    ''' moves the highlight drawn in the other.
    ''' </summary>
    Dim ims1row As Short
    ''' <summary>
    ''' Repaints ElevationGrid columns 0 to 4 in alternating stripes, starting with white on row 1,
    ''' and paints the ims1row row in the highlight color. It restores the current cell afterwards,
    ''' because each step moves Row and Col.
    ''' </summary>
    Private Sub ms3_color()
        Dim q, j, k, i, a As Short
        a = 0
        ' With only the header row there is nothing to paint.
        If ElevationGrid.Rows <= 1 Then Exit Sub

        i = ElevationGrid.Row
        k = ElevationGrid.Col
        a = 0
        For j = 1 To ElevationGrid.Rows - 1
            ElevationGrid.Row = j
            For q = 0 To 4
                ElevationGrid.Col = q
                If a = 0 Then
                    ElevationGrid.CellBackColor = System.Drawing.Color.White
                Else
                    ElevationGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(10987475)
                End If
                If ElevationGrid.Row = ims1row Then ElevationGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(12632256)
            Next q
            ' Flips the stripe flag once per data row, so rows 1, 3, 5 are white and rows 2, 4, 6
            ' get the second color.
            If a = 0 Then a = 1 Else a = 0
        Next j
        ElevationGrid.Row = i
        ElevationGrid.Col = k
    End Sub
    ''' <summary>
    ''' Same striping as ms3_color but for WellGrid's four columns. It also saves TopRow, because
    ''' setting Row for every data row scrolls the grid.
    ''' </summary>
    Private Sub ms_color()
        Dim q, j, k, i, h, a As Short
        h = WellGrid.TopRow
        a = 0
        If WellGrid.Rows = 1 Then Exit Sub

        i = WellGrid.Row
        k = WellGrid.Col
        a = 0
        For j = 1 To WellGrid.Rows - 1
            WellGrid.Row = j
            For q = 0 To 3
                WellGrid.Col = q
                If a = 0 Then
                    WellGrid.CellBackColor = System.Drawing.Color.White
                Else
                    WellGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(10987475)
                End If
                If WellGrid.Row = ims1row Then WellGrid.CellBackColor = System.Drawing.ColorTranslator.FromOle(12632256)
            Next q
            If a = 0 Then a = 1 Else a = 0
        Next j
        WellGrid.Row = i
        WellGrid.Col = k
        ' TopRow is only put back while it is still below the last row, so a shrunken grid is not
        ' scrolled past its end.
        If h < WellGrid.Rows - 1 Then WellGrid.TopRow = h
    End Sub


    ''' <summary>
    ''' A single click only moves the shared highlight to the clicked row. The grid is hidden while
    ''' it is repainted and then shown again.
    ''' </summary>
    Private Sub MS1_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles WellGrid.ClickEvent
        ims1row = WellGrid.Row
        WellGrid.Visible = False
        ms_color()
        WellGrid.Visible = True
    End Sub

    Private Sub ms1_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles WellGrid.KeyPressEvent
        ' The Enter key (ASCII 13) opens the same edit prompt as a double-click.
        If eventArgs.keyAscii = 13 Then MS1_DblClick(WellGrid, New System.EventArgs())
    End Sub

    Private Sub MS3_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ElevationGrid.ClickEvent
        ims1row = ElevationGrid.Row
        ElevationGrid.Visible = False
        ms3_color()
        ElevationGrid.Visible = True
    End Sub
    ''' <summary>
    ''' Edits the clicked ElevationGrid cell. Column 1 takes a base point number, which must already
    ''' exist in column 0 of sh_bt.MS1. Columns 2 and 3 take offsets and column 4 takes a height.
    ''' Column 0 holds the row number and cannot be edited.
    ''' </summary>
    Private Sub MS3_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ElevationGrid.DblClick
        Dim row, ro, col, co As Short
        Dim buf As String
        Dim sr As String
        ims1row = ElevationGrid.Row
        ElevationGrid.Visible = False
        ms3_color()
        ElevationGrid.Visible = True
        ' Despite its name, row stores the current column, which is put back after the grid is
        ' repainted.
        row = ElevationGrid.Col
        If ElevationGrid.Col = 0 Then Exit Sub
        If ElevationGrid.Col = 1 Then
            buf = InputBox("Задайте номер базовой точки:", "Отметки")
            ' sh_bt.MS1 always has a header row and one row after the base points. Two rows
            ' therefore means no base point exists yet, and the scan below stops at Rows - 2.
            If sh_bt.MS1.Rows = 2 Then
                MsgBox("Не задано ни одной базовой точки!", MsgBoxStyle.Exclamation, "Отметки")
                Exit Sub
            Else
                ro = sh_bt.MS1.Row
                co = sh_bt.MS1.Col
                sh_bt.MS1.Col = 0
                For col = 1 To sh_bt.MS1.Rows - 2
                    sh_bt.MS1.Row = col
                    ' When the number is found, buf still holds it. None of the column 2 to 4
                    ' prompts replace it, so the number itself is written into column 1 as a whole
                    ' number.
                    If Val(buf) = Val(sh_bt.MS1.Text) Then GoTo edi
                Next col
                sh_bt.MS1.Row = ro
                sh_bt.MS1.Col = co
                MsgBox("Базовая точка №" & Str(Val(buf)) & " не задана!", MsgBoxStyle.Critical, "Отметки")
                Exit Sub
            End If
        End If
edi:
        sh_bt.MS1.Row = ro
        sh_bt.MS1.Col = co
        If ElevationGrid.Col = 2 Then buf = InputBox("Задайте привязку X к базовой точке,мм:", "Отметки")
        If ElevationGrid.Col = 3 Then buf = InputBox("Задайте привязку Y к базовой точке,мм:", "Отметки")
        If ElevationGrid.Col = 4 Then buf = InputBox("Задайте значение высоты в м:", "Отметки")

        ' An empty input, including Cancel, leaves the cell unchanged.
        If buf = "" Then Exit Sub
        If ElevationGrid.Col = 4 Then
            ' Elevation is kept to three decimals with a dot separator whatever the locale,
            ' because Val only reads a dot (so a typed comma becomes a dot first). Other columns
            ' are whole millimetres.
            sr = VB6.Format(Val(Replace(buf, ",", ".")), "0.000")
            ' Example: typing 12,5 gives Val("12.5") = 12.5 and the text "12.500". If Format
            ' writes "12,500", the comma at position 3 is replaced, giving "12.500".
            co = InStr(1, sr, ",", CompareMethod.Text)
            If co > 0 Then
                sr = Strings.Left(sr, co - 1) + "." + Strings.Right(sr, Len(sr) - co)
            End If
            ElevationGrid.Text = sr
        Else
            ElevationGrid.Text = VB6.Format(Val(buf), "0")
        End If
        ElevationGrid.Col = row
        ElevationGrid.Visible = False
        ms3_color()
        ElevationGrid.Visible = True
    End Sub

    ''' <summary>
    ''' On each activation, rebuilds WellGrid so that its names match column 0 of
    ''' skvaj.BoreholeGrid. The old rows are first copied into BufferGrid, so a well that keeps its
    ''' name also keeps its base point and offsets. The grids' current cells are saved and restored
    ''' around the rebuild.
    ''' </summary>
    Private Sub sh_skv_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Dim co, i, ii, rw, Row, col, cl As Short
        WellGrid.Visible = False
        i = skvaj.BoreholeGrid.Row
        col = skvaj.BoreholeGrid.Col


        rw = WellGrid.Row
        cl = WellGrid.Col
        ' BufferGrid is sized to the old WellGrid before the copy. This has to happen before
        ' WellGrid is cut down to its header row below, or the old values are lost.
        BufferGrid.Rows = WellGrid.Rows
        For ii = 1 To WellGrid.Rows - 1
            WellGrid.Row = ii
            BufferGrid.Row = ii
            For co = 0 To 3
                WellGrid.Col = co
                BufferGrid.Col = co
                BufferGrid.Text = WellGrid.Text
            Next co
        Next ii
        WellGrid.Rows = 1
        ' skvaj.BoreholeGrid also ends with a row that is not a borehole. Rows - 1 therefore gives
        ' one WellGrid data row per borehole listed in rows 1 to Rows - 2.
        WellGrid.Rows = skvaj.BoreholeGrid.Rows - 1
        skvaj.BoreholeGrid.Col = 0
        For ii = 1 To skvaj.BoreholeGrid.Rows - 2
            WellGrid.Row = ii
            skvaj.BoreholeGrid.Row = ii
            WellGrid.Col = 0
            WellGrid.Text = skvaj.BoreholeGrid.Text
            ' Finds the old row with the same name and copies its columns 1 to 3. The first match
            ' wins, so with duplicate names the earlier row supplies the values.
            For Row = 1 To BufferGrid.Rows - 1
                BufferGrid.Row = Row
                BufferGrid.Col = 0
                If BufferGrid.Text = WellGrid.Text Then
                    BufferGrid.Col = 1 : WellGrid.Col = 1
                    WellGrid.Text = BufferGrid.Text
                    BufferGrid.Col = 2 : WellGrid.Col = 2
                    WellGrid.Text = BufferGrid.Text
                    BufferGrid.Col = 3 : WellGrid.Col = 3
                    WellGrid.Text = BufferGrid.Text
                    GoTo ed
                End If
            Next Row
            WellGrid.Col = 1 : WellGrid.Text = ""
            BufferGrid.Col = 2 : WellGrid.Text = ""
            BufferGrid.Col = 3 : WellGrid.Text = ""
ed:
        Next ii


        skvaj.BoreholeGrid.Row = i
        skvaj.BoreholeGrid.Col = col
        If WellGrid.Rows > 1 Then
            ' The previously selected row is restored only if the rebuilt grid still has that many
            ' rows.
            If WellGrid.Rows >= rw + 1 Then WellGrid.Row = rw
            WellGrid.Col = cl
        End If
        ms_color()
        ms3_color()
        WellGrid.Visible = True
        ElevationGrid.Visible = True
    End Sub

    ''' <summary>
    ''' Unless Fund.ReportTextBox holds "exit", closing is cancelled and the form is only hidden.
    ''' The hide happens after every pair of wells has been checked for a shared position. PlanForm
    ''' is enabled again on every path except the duplicate warning.
    ''' </summary>
    Private Sub sh_skv_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Fund.ReportTextBox.Text <> "exit" Then
            Dim rw, co, i, ii As Short
            Dim nn1, nn2, a2, n2, xx, xx1, yy, yy1 As String
            Dim x1, y21, xd2, x21_ As Long
            rw = WellGrid.Row
            WellGrid.Visible = False
            WellGrid.Refresh()
            i = sh_bt.MS1.Row
            For ii = 1 To WellGrid.Rows - 1
                WellGrid.Row = ii
                WellGrid.Col = 0
                nn1 = WellGrid.Text
                WellGrid.Col = 1
                nn2 = WellGrid.Text
                ' A well with base point 0 or no base point is skipped as the first of a pair. The
                ' same rule applies to the second well below.
                If Val(nn2) <> 0 Then
                    ' Base point N is read from row N of sh_bt.MS1, with columns 1 and 2 holding
                    ' its X and Y.
                    sh_bt.MS1.Row = CInt(Val(nn2))
                    sh_bt.MS1.Col = 1
                    x1 = CLng(Val(sh_bt.MS1.Text))
                    sh_bt.MS1.Col = 2
                    y21 = CLng(Val(sh_bt.MS1.Text))
                Else
                    GoTo m1
                End If
                WellGrid.Col = 2
                a2 = WellGrid.Text
                WellGrid.Col = 3
                n2 = WellGrid.Text
                ' Compares each well only with the wells after it, so each pair is tested once.
                For co = ii + 1 To WellGrid.Rows - 1
                    WellGrid.Row = co
                    WellGrid.Col = 0
                    xx = WellGrid.Text
                    WellGrid.Col = 1
                    xx1 = WellGrid.Text
                    If Val(xx1) <> 0 Then
                        sh_bt.MS1.Row = CInt(Val(xx1))
                        sh_bt.MS1.Col = 1
                        xd2 = CLng(Val(sh_bt.MS1.Text))
                        sh_bt.MS1.Col = 2
                        x21_ = CLng(Val(sh_bt.MS1.Text))
                    Else
                        GoTo m2
                    End If
                    WellGrid.Col = 2
                    yy = WellGrid.Text
                    WellGrid.Col = 3
                    yy1 = WellGrid.Text
                    ' Two wells clash if they use the same base point with equal offset texts, or
                    ' if base point plus offset gives the same absolute X and Y. Example: base
                    ' point 1 at (1000, 2000) with offsets 500/0 and base point 2 at (1200, 2000)
                    ' with offsets 300/0 both give (1500, 2000).
                    If (nn2 = xx1 And a2 = yy And n2 = yy1 Or x1 + Val(a2) = xd2 + Val(yy) And y21 + Val(n2) = x21_ + Val(yy1)) And Val(nn2) > 0 Then
                        WellGrid.Visible = True
                        MsgBox("Внимание! В таблице обнаружены скважины с одинаковыми координатами: " + nn1 + "/" + nn2 + "/" + a2 + "/" + n2 + " и " + xx + "/" + xx1 + "/" + yy + "/" + yy1, MsgBoxStyle.Critical, "Проверка таблицы")
                        ' Keeps the form open and scrolls to the first well of the clashing pair,
                        ' so it can be corrected before closing again.
                        e.Cancel = True : Me.Visible = True
                        WellGrid.TopRow = ii : WellGrid.Row = ii
                        Exit Sub
                    End If
m2:
                Next co
m1:
            Next ii
            If rw > 0 And rw <= WellGrid.Rows - 1 Then WellGrid.Row = rw
            ' The saved base point row is restored only if it is still a base point row.
            If i > 0 And i <= sh_bt.MS1.Rows - 2 Then sh_bt.MS1.Row = i
            WellGrid.Visible = True
            Me.Visible = False
            e.Cancel = True
            ' Cancelling the close keeps the form instance alive for the next time it is shown,
            ' and control returns to PlanForm.
            PlanForm.Activate()
        End If

        PlanForm.Enabled = True
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Only starts PlanForm's Timer1. Whatever happens next is done by that timer's handler.
        PlanForm.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Pastes ElevationGrid cells from clipboard text produced by Image2_Click. The text must begin
    ''' with the same 13-character header. Each value ends with "~". Values fill columns 0 to 4 of
    ''' one row, then move to the next row.
    ''' </summary>
    Private Sub Image1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Image1.Click
        On Error GoTo 1
        Dim z As String
        Dim a As String
        Dim jik As String
        Dim er As Short

        a = My.Computer.Clipboard.GetText

        ' MsgBox returns 7 when the user answers No.
        If Strings.Left(a, 13) = "Zenmetro^v01_" Then
            er = MsgBox("Вставить таблицу из буфера обмена ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Вставка таблицы")
            If er = 7 Then Exit Sub
        Else
            MsgBox("Буфер обмена не содержит таблицу.", MsgBoxStyle.Exclamation, "Вставка таблицы")
            Exit Sub
        End If

        a = Strings.Right(a, Len(a) - 13)
        z = ""
        ElevationGrid.Col = 0
        ElevationGrid.Row = 1

5:
        ' Reads one character at a time. Text after the last "~" never reaches a cell and is
        ' dropped.
        If a = "" Then GoTo 78

        jik = Strings.Left(a, 1)
        a = Strings.Right(a, Len(a) - 1)
        If jik = "~" Then GoTo 567
        z = z & jik
        GoTo 5

567:
        ElevationGrid.Text = z
        If ElevationGrid.Col < 4 Then
            ElevationGrid.Col = ElevationGrid.Col + 1
            z = ""
        ElseIf ElevationGrid.Col = 4 Then
            ElevationGrid.Col = 0
            ' The paste never adds rows. Once the last row is reached, later groups of five values
            ' keep overwriting that row.
            If ElevationGrid.Row < ElevationGrid.Rows - 1 Then ElevationGrid.Row = ElevationGrid.Row + 1
            z = ""
        Else
            GoTo 78
        End If

        GoTo 5

78:
        ElevationGrid.Visible = False
        ms3_color()
        ElevationGrid.Visible = True
        Exit Sub

1:
        MsgBox("Ошибка во время выполнения операции.", MsgBoxStyle.Critical, "Ошибка")
    End Sub

    ''' <summary>
    ''' Copies every ElevationGrid data row, columns 0 to 4, as one string. It starts with the
    ''' header that Image1_Click checks, and every cell is followed by "~", for example
    ''' "...1~2~300~400~5.500~".
    ''' </summary>
    Private Sub Image2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Image2.Click
        Dim x, y As Short
        Dim a As String
        a = "Zenmetro^v01_"

        For y = 1 To ElevationGrid.Rows - 1
            ElevationGrid.Row = y
            For x = 0 To 4
                ElevationGrid.Col = x
                a = a & ElevationGrid.Text & "~"
            Next x
        Next y
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(a)
        MsgBox("Таблица скопирована (высотные отметки).", MsgBoxStyle.Information, "Таблица")
    End Sub

    ''' <summary>
    ''' Pastes well base points and offsets from text produced by Image8_Click, in groups of four
    ''' values: name, base point, X and Y. Each group is applied to the first WellGrid row whose
    ''' column 0 equals the name. Groups with no matching row are skipped silently.
    ''' </summary>
    Private Sub Image7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Image7.Click
        On Error GoTo 1
        Dim z As String
        Dim a As String
        Dim jik As String
        Dim y, ar, jr As Short
        Dim er As Short
        Dim n1, a1, n2, a2 As String
        a = My.Computer.Clipboard.GetText
        If Strings.Left(a, 23) = "Zenmetro^007_15_03_2026" Then
            er = MsgBox("Будут заменены базовые точки и координаты у скважин из буфера обмена. Вставить таблицу из буфера обмена ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Вставка таблицы")
            If er = 7 Then Exit Sub
        Else
            MsgBox("Буфер обмена не содержит таблицу.", MsgBoxStyle.Exclamation, "Вставка таблицы")
            Exit Sub
        End If
        WellGrid.Visible = False
        ' The header checked above is 23 characters long, and it is removed before the values are
        ' parsed.
        a = Strings.Right(a, Len(a) - 23)
        z = ""
        ar = WellGrid.Row
        y = 0
5:
        If a = "" Then GoTo 78
        jik = Strings.Left(a, 1)
        a = Strings.Right(a, Len(a) - 1)
        If jik = "~" Then GoTo 567
        z = z & jik
        GoTo 5
567:
        ' y counts the fields of the current group from 0 to 3. When the fourth value arrives, the
        ' group is applied and y starts again at 0.
        If y = 0 Then n1 = z
        If y = 1 Then a1 = z
        If y = 2 Then n2 = z
        If y = 3 Then a2 = z
        If y < 3 Then
            y = y + 1
            z = ""
        ElseIf y = 3 Then
            WellGrid.Col = 0
            For jr = 1 To WellGrid.Rows - 1
                WellGrid.Row = jr
                If n1 = WellGrid.Text Then
                    WellGrid.Col = 1 : WellGrid.Text = a1
                    WellGrid.Col = 2 : WellGrid.Text = n2
                    WellGrid.Col = 3 : WellGrid.Text = a2
                    Exit For
                End If
            Next jr
            y = 0
            z = ""
        Else
            GoTo 78
        End If

        GoTo 5


78:
        ms_color()
        WellGrid.Visible = True
        ' The old selected row is restored only when it is below the last row.
        If ar < WellGrid.Rows - 1 Then WellGrid.Row = ar
        Exit Sub

1:
        MsgBox("Ошибка во время выполнения операции. Возможно список скважин из копируемой таблици не совпадает с текущей.", MsgBoxStyle.Critical, "Ошибка")
    End Sub

    ''' <summary>
    ''' Copies WellGrid columns 0 to 3 of every data row, each followed by "~", behind the header
    ''' that Image7_Click checks. Clipboard errors are caught only around the clipboard calls.
    ''' </summary>
    Private Sub Image8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Image8.Click
        Dim x, y As Short
        Dim a As String
        a = "Zenmetro^007_15_03_2026"

        For y = 1 To WellGrid.Rows - 1
            WellGrid.Row = y
            For x = 0 To 3
                WellGrid.Col = x
                a = a & WellGrid.Text & "~"
            Next x
        Next y
        On Error GoTo 1
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(a)
        MsgBox("Таблица скопирована (базовые точки с привязками).", MsgBoxStyle.Information, "Таблица")
        On Error GoTo 0
        Exit Sub

1:
        MsgBox("Ошибка при доступе к буферу обмена", MsgBoxStyle.Exclamation, "Ошибка")
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Replaces ElevationGrid with marks read from a text file. One base point, chosen by the user,
    ''' is assigned to every mark. The file starts with two values, then continues in groups of
    ''' three: an X value, a Y value and a height.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click
        Dim er As Short
        er = MsgBox("Загрузить высотные отметки из файла ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Отметки")
        If er = 7 Then Exit Sub
        Fund.getfileOpen.Title = "Открытие файла"
        Fund.getfileOpen.Filter = "Фаилы (*.txt)|*.txt|Все файлы (*.*)|*.*"
        On Error GoTo 987
        If Fund.getfileOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        On Error GoTo 0
        Dim File1 As String
        Dim elev As String
        File1 = Fund.getfileOpen.FileName
        If File1 = "" Then Exit Sub
        Dim a, y, bt, bti As Short
        Dim buf, p1, p2, p3, p4 As String
        If sh_bt.MS1.Rows = 2 Then
            MsgBox("Не задано ни одной базовой точки!", MsgBoxStyle.Exclamation, "Базовые точки")
            Exit Sub
        End If
        buf = InputBox("Задайте номер базовой точки:", "Скважины")
        bt = sh_bt.MS1.Row
        bti = sh_bt.MS1.Col
        sh_bt.MS1.Col = 0
        ' Checks that the typed base point exists in column 0 of sh_bt.MS1. Only then does control
        ' jump past the error message.
        For a = 1 To sh_bt.MS1.Rows - 2
            sh_bt.MS1.Row = a
            If Val(buf) = Val(sh_bt.MS1.Text) Then GoTo 456
        Next a
        sh_bt.MS1.Row = bt
        sh_bt.MS1.Col = bti
        MsgBox("Базовая точка №" & Str(Val(buf)) & " не задана!", MsgBoxStyle.Critical, "Базовые точки")
        Exit Sub
456:
        sh_bt.MS1.Row = bt
        sh_bt.MS1.Col = bti
        a = MsgBox("Координаты заданы в мм ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Геология")
        ' Answering No multiplies coordinates by 1000. In this method a becomes that factor.
        If a = 7 Then a = 1000 Else a = 1


        ' The old marks are cleared before the file is opened, so a file that fails to open leaves
        ' the grid empty.
        ElevationGrid.Rows = 1
        On Error GoTo m3
        ElevationGrid.Visible = False
        FileOpen(1, File1, OpenMode.Input)


        On Error GoTo 987
34:
        ' The first two values are read once as a shift: p3 is added to every X and p2 to every Y.
        Input(1, p3)
        Input(1, p2)
346:
        Input(1, p1)
        Input(1, p4)
        Input(1, elev)
        ElevationGrid.Rows = ElevationGrid.Rows + 1
        ElevationGrid.Row = ElevationGrid.Rows - 1
        ElevationGrid.Col = 0
        ElevationGrid.Text = VB6.Format(ElevationGrid.Row, "0")
        ElevationGrid.Col = 1
        ElevationGrid.Text = VB6.Format(Val(buf), "0")
        ElevationGrid.Col = 2
        ' Example with factor 1000, header values p3 = 2 and p2 = 3, and a line with 1.5 and 0.25:
        ' X = 1000 * (1.5 + 2) = 3500 and Y = 1000 * (0.25 + 3) = 3250.
        ElevationGrid.Text = VB6.Format(a * (Val(p1) + Val(p3)), "0")
        ElevationGrid.Col = 3
        ElevationGrid.Text = VB6.Format(a * (Val(p4) + Val(p2)), "0")
        ElevationGrid.Col = 4
        y = InStr(1, elev, ",", CompareMethod.Text)
        ' Only the first comma in the height text is turned into a dot. The value is not otherwise
        ' reformatted.
        If y > 0 Then elev = Strings.Left(elev, y - 1) + "." + Strings.Right(elev, Len(elev) - y)

        ElevationGrid.Text = elev

        GoTo 346
97:
        ElevationGrid.Visible = True
        ms3_color()
        Exit Sub
m3:
        MsgBox("Ошибка открытия файла", MsgBoxStyle.Critical, "Чтение файла")
        Resume 97
987:
        FileClose(1)
        Resume 97
    End Sub

    ''' <summary>
    ''' Sets base points and offsets for existing wells from a text file. Values before a token
    ''' containing the start marker are skipped. The next two values are an X and a Y shift, then
    ''' come entries of name, X and Y until a token containing the end marker.
    ''' </summary>
    Private Sub Label17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label17.Click
        Dim er As Short
        er = MsgBox("Загрузить координаты скважин из файла ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Геология")
        If er = 7 Then Exit Sub
        Fund.getfileOpen.Title = "Открытие файла"
        Fund.getfileOpen.Filter = "Фаилы (*.txt)|*.txt|Все файлы (*.*)|*.*"
        On Error GoTo 987
        If Fund.getfileOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        On Error GoTo 0
        Dim File1 As String
        File1 = Fund.getfileOpen.FileName
        If File1 = "" Then Exit Sub
        Dim a, y, bt, bti As Short
        Dim buf, p1, p2, p3 As String
        Dim d1 As String
        If sh_bt.MS1.Rows = 2 Then
            MsgBox("Не задано ни одной базовой точки!", MsgBoxStyle.Exclamation, "Базовые точки")
            Exit Sub
        End If
        buf = InputBox("Задайте номер базовой точки:", "Скважины")
        bt = sh_bt.MS1.Row
        bti = sh_bt.MS1.Col
        sh_bt.MS1.Col = 0
        For a = 1 To sh_bt.MS1.Rows - 2
            sh_bt.MS1.Row = a
            ' Only a base point number listed in column 0 of sh_bt.MS1 is accepted.
            If Val(buf) = Val(sh_bt.MS1.Text) Then GoTo 456
        Next a
        sh_bt.MS1.Row = bt
        sh_bt.MS1.Col = bti
        MsgBox("Базовая точка №" & Str(Val(buf)) & " не задана!", MsgBoxStyle.Critical, "Базовые точки")
        Exit Sub
456:
        sh_bt.MS1.Row = bt
        sh_bt.MS1.Col = bti
        a = MsgBox("Координаты заданы в мм ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Геология")
        If a = 7 Then a = 1000 Else a = 1
        On Error GoTo m3
        FileOpen(1, File1, OpenMode.Input)
34:
        Input(1, p3)
        ' Everything before the start marker is skipped. If the marker is never found, Input fails
        ' at the end of the file and the handler closes the file.
        If InStr(1, p3, "zenmetro_geo_XY_start") > 0 Then
            Input(1, p2)
            Input(1, p1)
            GoTo 346
        End If
        GoTo 34

346:
        Input(1, p3)
        If InStr(1, p3, "zenmetro_geo_XY_end") > 0 Then GoTo 979
        ' Format with an empty pattern turns the token into the string compared with well names in
        ' column 0.
        d1 = VB6.Format(p3, "")
        WellGrid.Col = 0

        For y = 1 To WellGrid.Rows - 1
            WellGrid.Row = y
            If WellGrid.Text = d1 Then
                WellGrid.Col = 1
                WellGrid.Text = VB6.Format(Val(buf), "0")
                Input(1, p3)
                WellGrid.Col = 2
                ' X is factor * (value + p2) and Y is factor * (value + p1). For example, with
                ' factor 1, p2 = 100 and an X of 50, column 2 gets 150.
                WellGrid.Text = VB6.Format(a * (Val(p3) + Val(p2)), "0")
                Input(1, p3)
                WellGrid.Col = 3
                WellGrid.Text = VB6.Format(a * (Val(p3) + Val(p1)), "0")
                GoTo 346
            End If
        Next y
        ' A name with no matching well stops the whole import here. Wells already updated keep
        ' their new values.
        MsgBox("Скважина " & d1 & " отсутствует.", MsgBoxStyle.Critical, "Скважины")
979:
        FileClose(1)
97:
        Exit Sub


m3:
        MsgBox("Ошибка чтения файла", MsgBoxStyle.Critical, "Чтение файла")
        FileClose(1)
        Resume 97
987:
        Resume 97
    End Sub

    Private Sub MS1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles WellGrid.Enter
    End Sub

    ''' <summary>
    ''' Edits the double-clicked WellGrid cell. It accepts only columns 1 to 3, with the same base
    ''' point check and prompts as the elevation table. The scroll position and selected row are
    ''' saved first and restored after the repaint.
    ''' </summary>
    Private Sub MS1_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles WellGrid.DblClick
        Dim ixc, iyc, ro, col, co As Short
        Dim buf As String
        ims1row = WellGrid.Row
        WellGrid.Visible = False
        ms_color()
        WellGrid.Visible = True

        ixc = WellGrid.TopRow
        iyc = WellGrid.Row
        If WellGrid.Col = 0 Then Exit Sub
        If WellGrid.Col = 1 Then
            buf = InputBox("Задайте номер базовой точки:", "Скважины")
            If sh_bt.MS1.Rows = 2 Then
                MsgBox("Не задано ни одной базовой точки!", MsgBoxStyle.Exclamation, "Базовые точки")
                Exit Sub
            Else
                ro = sh_bt.MS1.Row
                co = sh_bt.MS1.Col
                sh_bt.MS1.Col = 0
                For col = 1 To sh_bt.MS1.Rows - 2
                    sh_bt.MS1.Row = col
                    If Val(buf) = Val(sh_bt.MS1.Text) Then GoTo edi
                Next col
                sh_bt.MS1.Row = ro
                sh_bt.MS1.Col = co
                MsgBox("Базовая точка №" & Str(Val(buf)) & " не задана!", MsgBoxStyle.Critical, "Базовые точки")
                Exit Sub
            End If
        End If
edi:
        sh_bt.MS1.Row = ro
        sh_bt.MS1.Col = co
        If WellGrid.Col = 2 Then buf = InputBox("Задайте привязку X к базовой точке,мм:", "Скважины")
        If WellGrid.Col = 3 Then buf = InputBox("Задайте привязку Y к базовой точке,мм:", "Скважины")

        ' An empty input or Cancel changes nothing. Otherwise the value is stored as a whole
        ' number, for example 12.7 is stored as 13.
        If buf = "" Then Exit Sub
        WellGrid.Text = VB6.Format(Val(buf), "0")
        WellGrid.Visible = False
        ms_color()
        WellGrid.Visible = True
        If ixc >= 0 Then WellGrid.TopRow = ixc
        If iyc >= 0 Then WellGrid.Row = iyc
    End Sub
    ''' <summary>
    ''' Swaps the texts of columns 2 and 3 in every WellGrid row, including rows without a base
    ''' point.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rez As Short
        rez = MsgBox("Переставить значения X и Y ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Координаты")
        If rez = 7 Then Exit Sub
        Dim r, ri As String
        Dim a As Short
        For a = 1 To WellGrid.Rows - 1
            WellGrid.Row = a
            WellGrid.Col = 2
            r = WellGrid.Text
            WellGrid.Col = 3
            ri = WellGrid.Text
            WellGrid.Text = r
            WellGrid.Col = 2
            WellGrid.Text = ri
        Next a
    End Sub

    ''' <summary>
    ''' Moves every well that has a base point onto a chosen base point while keeping its absolute
    ''' position. Each offset is reduced by the distance between the new and the old base point.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim s1 As String
        Dim x21_, y21_, xd2, yd2 As Integer
        Dim bt As String
        bt = InputBox("Задайте номер базовой точки:", "Скважины")
        ' A non-numeric or zero entry, including Cancel, does nothing.
        If Val(bt) = 0 Then Exit Sub
        If sh_bt.MS1.Rows = 2 Then
            MsgBox("Не задано ни одной базовой точки!", MsgBoxStyle.Exclamation, "Базовые точки")
            Exit Sub
        End If
        If Val(bt) < 1 Or Val(bt) > sh_bt.MS1.Rows - 2 Then

            MsgBox("Базовая точка №" & Str(Val(bt)) & " не задана!", MsgBoxStyle.Critical, "Базовые точки")
            Exit Sub
        End If
        Dim ixc, iyc, i As Short
        iyc = WellGrid.Row
        ixc = WellGrid.TopRow


        sh_bt.MS1.Row = CInt(Val(bt))
        sh_bt.MS1.Col = 1
        x21_ = CInt(Val(sh_bt.MS1.Text))
        sh_bt.MS1.Col = 2
        y21_ = CInt(Val(sh_bt.MS1.Text))
        For i = 1 To WellGrid.Rows - 1
            WellGrid.Row = i
            WellGrid.Col = 1
            s1 = WellGrid.Text
            ' A well without a set base point is not on the plan and stays as it is.
            If Val(s1) >= 1 And Val(s1) <= sh_bt.MS1.Rows - 2 Then
                sh_bt.MS1.Row = CInt(Val(s1))
                sh_bt.MS1.Col = 1
                xd2 = CInt(Val(sh_bt.MS1.Text))
                sh_bt.MS1.Col = 2
                yd2 = CInt(Val(sh_bt.MS1.Text))
                WellGrid.Text = Format(Val(bt), "0")
                ' Example: the new base point is at X 1200 and the old one at X 1000. An offset of
                ' 500 becomes 500 - (1200 - 1000) = 300, and the absolute X stays 1500.
                WellGrid.Col = 2 : WellGrid.Text = Format(Val(WellGrid.Text) - (x21_ - xd2), "0")
                WellGrid.Col = 3 : WellGrid.Text = Format(Val(WellGrid.Text) - (y21_ - yd2), "0")
            End If
        Next i
        If iyc >= 0 Then WellGrid.Row = iyc
        If ixc >= 0 Then WellGrid.TopRow = ixc
    End Sub


    ''' <summary>
    ''' Hands the selected well over to PlanForm for placement on the plan. The checks above require
    ''' at least one well, a selected data row and at least one base point.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If WellGrid.Rows <= 1 Then
            MsgBox("В таблице отсутствуют скважины.", MsgBoxStyle.Critical, "Координаты скважин")
            Exit Sub
        End If

        If WellGrid.Row < 1 Then
            MsgBox("Выберите строку в таблице со скважиной, координаты которой вы хотите указать на плане.", MsgBoxStyle.Critical, "Координаты скважин")
            Exit Sub
        End If


        If sh_bt.MS1.Rows <= 2 Then
            MsgBox("Не заданы базовые точки.", MsgBoxStyle.Exclamation, "Координаты скважин")
            Exit Sub
        End If

        ' i_trans_plan and i_row_skv are read outside this form. They are set before Timer3 is
        ' enabled, so its handler sees the mode value 3 and the chosen row.
        i_trans_plan = 3
        PlanForm.Enabled = True
        PlanForm.Activate()
        PlanForm.Timer3.Enabled = True
        i_row_skv = WellGrid.Row

        ' Close passes through sh_skv_FormClosing, which checks for duplicate wells and then hides
        ' the form instead of closing it.
        Me.Close()

    End Sub
End Class
