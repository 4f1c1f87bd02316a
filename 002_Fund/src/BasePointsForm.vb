' Keeps the base-point table in grid MS1. Each row holds a number in column 0, X and Y in columns
' 1 and 2, a draw flag in column 3 and an angle in column 4, and the last row stays blank so a new
' point can be added. Clicks and edits pick a row and repaint the stripes through ms_color. The
' table can be shifted, rotated together with the well and elevation grids on WellsForm, copied to
' the clipboard as a "~"-separated string and pasted back. Closing only hides the form unless
' Fund.ReportTextBox holds "exit".
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class sh_bt
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Row picked by the last click or double-click, which ms_color paints in the highlight colour.
    ''' It starts at 0, and ms_color paints from row 1, so nothing is highlighted until the first
    ''' pick.
    ''' </summary>
    Dim ims1row As Short
	
	''' <summary>
	''' Paints columns 1 to 4 of every row below the header in alternating white and stripe colours,
	''' then gives the selected row the highlight colour. A cell colour can only be set by moving
	''' the cursor, so Row and Col are saved first and restored at the end.
	''' </summary>
	Private Sub ms_color()
		
		Dim i, j As Short
        Dim marker As Short
        Dim s1r, s1c As Short
        s1r = MS1.Row
        s1c = MS1.Col
		
		marker = 0
        For i = 1 To MS1.Rows - 1
            MS1.Row = i
            For j = 1 To 4 Step 1
                MS1.Col = j
                If marker = 0 Then MS1.CellBackColor = Color.White Else MS1.CellBackColor = ColorTranslator.FromOle(10987475)
                If MS1.Row = ims1row Then MS1.CellBackColor = ColorTranslator.FromOle(12632256)
            Next j
            ' Flips the stripe, so rows 1, 3, 5 stay white and rows 2, 4, 6 take the alternate
            ' colour.
            If marker = 0 Then marker = 1 Else marker = 0
        Next i
        MS1.Row = s1r
        MS1.Col = s1c
		
	End Sub
	
	Private Sub MS1_ClickEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MS1.ClickEvent
        ims1row = MS1.Row
        ms_color()
    End Sub

    Private Sub ms1_KeyPressEvent(ByVal eventSender As Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles MS1.KeyPressEvent
        ' Enter (key code 13) edits the current cell the same way a double-click does.
        If eventArgs.keyAscii = 13 Then
            MS1_DblClick(MS1, New System.EventArgs())
        End If
    End Sub

    Private Sub sh_bt_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ms_color()
    End Sub

    Private Sub sh_bt_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form is hidden in every case. It really closes only when the report box holds
        ' "exit"; otherwise the close is cancelled and PlanForm is activated. PlanForm is enabled
        ' again either way.
        Me.Visible = False
        If Fund.ReportTextBox.Text <> "exit" Then
            e.Cancel = True
            PlanForm.Activate()
        End If
        PlanForm.Enabled = True
    End Sub
	
	Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        ' Only enables PlanForm.Timer1; this handler changes nothing on this form.
        PlanForm.Timer1.Enabled = True
    End Sub
	
	Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
		
		Dim f1, f2 As Integer
		Dim s1, s2 As Single
		Dim fs As Double
		Dim e1, e2 As Short
        Dim fx As Short
        Dim rz As String

        ' Rotates base points, wells and elevation marks clockwise about 0,0 in five passes chosen
        ' by e1. Passes -1 and 0 make well and elevation offsets absolute by adding their base
        ' point's X and Y, then rotate and write them. Pass 1 rotates the base points. Passes 2
        ' and 3 subtract the rotated base coordinates to get offsets again, so absolute values use
        ' the old base positions and relative ones the new.
        fx = MsgBox("Команда выполняет поворот базовых точек и скважин на заданный угол по часовой стрелке вокруг точки с координатами 0,0. Продолжить выполнение команды ?", vbQuestion + vbYesNo, "Поворот")
        If fx = vbNo Then Return
        rz = InputBox("Задайте угол поворота от 0 до 360 градусов:", "Поворот")
        ' Val reads only a dot as the decimal sign, so the first comma is swapped: "12,5" becomes
        ' "12.5". An empty answer reads as 0 and rotates by 0 degrees.
        e2 = InStr(1, rz, ",", CompareMethod.Binary)
        If e2 > 0 Then rz = Microsoft.VisualBasic.Left(rz, e2 - 1) & "." & Microsoft.VisualBasic.Right(rz, Len(rz) - e2)
        If Val(rz) < 0 Or Val(rz) > 360 Then msgbox("Заданное значение вне диапазона 0-360.", vbExclamation+vbOkOnly,"Поворот") : exit sub
        For e1 = -1 To 3
            ProgressIndicator.Minimum = 1
            ProgressIndicator.Value = 1
            ' Rows to walk: base points skip the header and the blank last row (Rows - 2), and the
            ' well and elevation grids skip only the header. The progress maximum is reset only
            ' when there are at least two rows.
            If e1 = 1 Then fx = MS1.Rows - 2
            If e1 = 2 Or e1 = -1 Then fx = WellsForm.WellGrid.Rows - 1
            If e1 = 3 Or e1 = 0 Then fx = WellsForm.ElevationGrid.Rows - 1
            If fx > 1 Then
                ProgressIndicator.Maximum = fx
                ProgressIndicator.Visible = True
            End If

            If e1 = -1 Then Command2.Text = "Вычисление координат скважин..."  '-1 - not base
            If e1 = 0 Then Command2.Text = "Вычисление координат высотных отметок..."  '0 - not base
            If e1 = 1 Then Command2.Text = "Вычисление координат базовых точек..."
            If e1 = 2 Then Command2.Text = "Вычисление привязок скважин..."
            If e1 = 3 Then Command2.Text = "Вычисление привязок высотных отметок..."

            If e1 = 1 Then fx = MS1.Rows - 2
            If e1 = 2 Or e1 = -1 Then fx = WellsForm.WellGrid.Rows - 1
            If e1 = 3 Or e1 = 0 Then fx = WellsForm.ElevationGrid.Rows - 1

            For k As Short = 1 To fx
                If k > 1 Then ProgressIndicator.Value = k
                Application.DoEvents()

                If e1 = 1 Then MS1.Row = k
                If e1 = 2 Or e1 = -1 Then WellsForm.WellGrid.Row = k
                If e1 = 3 Or e1 = 0 Then WellsForm.ElevationGrid.Row = k

                ' Column 1 of a well row holds the MS1 row number of its base point. Adding that
                ' point's X and Y to the offsets in columns 2 and 3 gives absolute coordinates.
                If e1 = -1 Then WellsForm.WellGrid.Col = 2 : f1 = Val(WellsForm.WellGrid.Text)
                If e1 = -1 Then WellsForm.WellGrid.Col = 3 : f2 = Val(WellsForm.WellGrid.Text)
                If e1 = -1 Then WellsForm.WellGrid.Col = 1 : MS1.Row = Val(WellsForm.WellGrid.Text) : MS1.Col = 1
                If e1 = -1 Then WellsForm.WellGrid.Col = 2 : WellsForm.WellGrid.Text = Format((f1 + Val(MS1.Text)), "")
                If e1 = -1 Then MS1.Col = 2 : WellsForm.WellGrid.Col = 3 : WellsForm.WellGrid.Text = Format((f2 + Val(MS1.Text)), "")

                If e1 = 0 Then WellsForm.ElevationGrid.Col = 2 : f1 = Val(WellsForm.ElevationGrid.Text)
                If e1 = 0 Then WellsForm.ElevationGrid.Col = 3 : f2 = Val(WellsForm.ElevationGrid.Text)
                If e1 = 0 Then WellsForm.ElevationGrid.Col = 1 : MS1.Row = Val(WellsForm.ElevationGrid.Text) : MS1.Col = 1
                If e1 = 0 Then WellsForm.ElevationGrid.Col = 2 : WellsForm.ElevationGrid.Text = Format((f1 + Val(MS1.Text)), "")
                If e1 = 0 Then MS1.Col = 2 : WellsForm.ElevationGrid.Col = 3 : WellsForm.ElevationGrid.Text = Format((f2 + Val(MS1.Text)), "")

                ' This reverses pass -1. f1 and f2 keep the values read before the subtraction,
                ' and the rotation step below writes results only in passes -1, 0 and 1.
                If e1 = 2 Then WellsForm.WellGrid.Col = 2 : f1 = Val(WellsForm.WellGrid.Text)
                If e1 = 2 Then WellsForm.WellGrid.Col = 3 : f2 = Val(WellsForm.WellGrid.Text)
                If e1 = 2 Then WellsForm.WellGrid.Col = 1 : MS1.Row = Val(WellsForm.WellGrid.Text) : MS1.Col = 1
                If e1 = 2 Then WellsForm.WellGrid.Col = 2 : WellsForm.WellGrid.Text = Format((f1 - Val(MS1.Text)), "")
                If e1 = 2 Then MS1.Col = 2 : WellsForm.WellGrid.Col = 3 : WellsForm.WellGrid.Text = Format((f2 - Val(MS1.Text)), "")

                If e1 = 3 Then WellsForm.ElevationGrid.Col = 2 : f1 = Val(WellsForm.ElevationGrid.Text)
                If e1 = 3 Then WellsForm.ElevationGrid.Col = 3 : f2 = Val(WellsForm.ElevationGrid.Text)
                If e1 = 3 Then WellsForm.ElevationGrid.Col = 1 : MS1.Row = Val(WellsForm.ElevationGrid.Text) : MS1.Col = 1
                If e1 = 3 Then WellsForm.ElevationGrid.Col = 2 : WellsForm.ElevationGrid.Text = Format((f1 - Val(MS1.Text)), "")
                If e1 = 3 Then MS1.Col = 2 : WellsForm.ElevationGrid.Col = 3 : WellsForm.ElevationGrid.Text = Format((f2 - Val(MS1.Text)), "")

                If e1 = -1 Then WellsForm.WellGrid.Col = 2 : f1 = Val(WellsForm.WellGrid.Text)
                If e1 = -1 Then WellsForm.WellGrid.Col = 3 : f2 = Val(WellsForm.WellGrid.Text)

                If e1 = 0 Then WellsForm.ElevationGrid.Col = 2 : f1 = Val(WellsForm.ElevationGrid.Text)
                If e1 = 0 Then WellsForm.ElevationGrid.Col = 3 : f2 = Val(WellsForm.ElevationGrid.Text)

                If e1 = 1 Then MS1.Col = 1 : f1 = Val(MS1.Text)
                If e1 = 1 Then MS1.Col = 2 : f2 = Val(MS1.Text)

                ' The origin does not move under rotation, so points at 0,0 are left as they are.
                If f1 = 0 And f2 = 0 Then GoTo alert
                ' fs is the distance from the origin: |f2| / cos(atan(|f1|/|f2|)) equals sqrt(f1²
                ' + f2²). For (3, 4) that is 4 / 0.8 = 5.
                If f2 <> 0 Then
                    fs = Math.Abs(f2) / Math.Cos(Math.Atan(Math.Abs(f1) / Math.Abs(f2)))
                Else
                    fs = Math.Abs(f1)
                End If
                s2 = 0
                s1 = 0
                ' s2 becomes the new bearing, measured clockwise from the +Y axis, so X =
                ' sin(s2)·fs and Y = cos(s2)·fs. The atan term is the angle inside the quadrant,
                ' and adding π/2, π or 1.5π moves it to the right quadrant. With 90 degrees, (3,
                ' 4) gets s2 = π/2 + 0.6435, giving X = 0.8·5 = 4 and Y = -0.6·5 = -3.
                If f2 <> 0 Then
                    If f2 > 0 And f1 >= 0 Or f2 < 0 And f1 <= 0 Then
                        s2 = Val(rz) * 3.14159265358979 / 180 + Math.Atan(Math.Abs(f1) / Math.Abs(f2))
                    Else
                        If f1 <> 0 Then s2 = Val(rz) * 3.14159265358979 / 180 + Math.Atan(Math.Abs(f2) / Math.Abs(f1))
                        s1 = 1
                    End If
                    ' Check with 0 degrees: (4, -3) gives atan(3/4) + π/2, where sin is 0.8 and
                    ' cos is -0.6, so the point maps back onto itself.
                    If f2 < 0 And f1 > 0 Then s2 = s2 + 3.14159265358979 / 2
                    If f2 < 0 And f1 <= 0 Then s2 = s2 + 3.14159265358979
                    If f2 > 0 And f1 < 0 Then s2 = s2 + 3.14159265358979 * 1.5
                    If s1 = 1 And f1 = 0 Then GoTo go1 Else GoTo go2
                Else
                    ' On the X axis the bearing is π/2 for positive X, plus π (3π/2 in total) for
                    ' negative X.
                    s2 = Val(rz) * 3.14159265358979 / 180 + 3.14159265358979 / 2
                    If f1 < 0 Then s2 = s2 + 3.14159265358979
                End If
                GoTo go2
go1:
                s2 = s2 + Val(rz) * 3.14159265358979 / 180 + 3.14159265358979
go2:


                ' f1 and f2 are Integer and are formatted with "0", so stored coordinates are
                ' whole numbers and repeated rotations round each time.
                If e1 = -1 Then
                    WellsForm.WellGrid.Col = 2 : f1 = Math.Sin(s2) * fs : WellsForm.WellGrid.Text = Format((f1), "0")
                    WellsForm.WellGrid.Col = 3 : f2 = Math.Cos(s2) * fs : WellsForm.WellGrid.Text = Format((f2), "0")
                End If

                If e1 = 0 Then
                    WellsForm.ElevationGrid.Col = 2 : f1 = Math.Sin(s2) * fs : WellsForm.ElevationGrid.Text = Format((f1), "0")
                    WellsForm.ElevationGrid.Col = 3 : f2 = Math.Cos(s2) * fs : WellsForm.ElevationGrid.Text = Format((f2), "0")
                End If

                If e1 = 1 Then
                    MS1.Col = 1 : f1 = Math.Sin(s2) * fs : MS1.Text = Format((f1), "0")
                    MS1.Col = 2 : f2 = Math.Cos(s2) * fs : MS1.Text = Format((f2), "0")
                End If
alert:
            Next k
        Next e1
		
		Command2.Text = "           Поворот базовых точек, скважин и высотных                отметок на заданный угол"
        ProgressIndicator.Visible = False
        msgbox("Поворот выполнен успешно", vbInformation,"Поворот")
        ProgressIndicator.Visible = False

    End Sub
	
	Private Sub Image7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Image7.Click
		
		Dim s1 As String
        Dim s2 As String
        Dim s As String
        Dim fx As Short

        ' Pastes a table made by Image8_Click. The clipboard text must start with the same fixed
        ' 15-character header, and the table is rebuilt from row 1.
        s1 = My.Computer.Clipboard.GetText
        If Microsoft.VisualBasic.Left(s1, 15) = "Zenmetro^bazt01" Then
            fx = MsgBox("Вставить таблицу из буфера обмена ?", vbQuestion + vbYesNo, "Вставка таблицы")
            If fx = vbNo Then Exit Sub
        Else
            MsgBox("Буфер обмена не содержит таблицу.", vbExclamation + vbOKOnly, "Вставка таблицы")
            Exit Sub
        End If
		
        s1 = Microsoft.VisualBasic.Right(s1, Len(s1) - 15)
		s2 = ""
        MS1.Rows = 2
        MS1.Col = 0
		MS1.Row = 1
        ' Characters build up in s2 until a "~" ends the field. Fields fill columns 0 to 4 of one
        ' row and then move to the next row, and any text after the last "~" is dropped.
        Do While s1 <> ""

            s = Microsoft.VisualBasic.Left(s1, 1)
            s1 = Microsoft.VisualBasic.Right(s1, Len(s1) - 1)

            If s = "~" Then
            Else
                s2 = s2 & s
                GoTo base
            End If

            MS1.Text = s2
            If MS1.Col < 4 Then
                MS1.Col = MS1.Col + 1
                s2 = ""
            ElseIf MS1.Col = 4 Then
                MS1.Col = 0
                MS1.Rows = MS1.Rows + 1
                MS1.Row = MS1.Row + 1
                s2 = ""
            Else
                Exit Do
            End If
base:
        Loop
        ' Each finished row adds a row, so n pasted rows leave Rows at n + 2 and this makes it n +
        ' 1. Image8_Click also copies the blank last row, so the pasted table again ends with a
        ' blank row.
        MS1.Rows = MS1.Rows - 1
        MS1.Visible = False
        ms_color()
        MS1.Visible = True
    End Sub
	
	Private Sub Image8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Image8.Click
		
		Dim s1 As String
		Dim i, j As Short
		
        ' Writes every row after the header, the blank last row included, as five fields each
        ' ending in "~", for example "1~100~200~Да~0~", after the header that Image7_Click checks.
        s1 = "Zenmetro^bazt01"
        For i = 1 To MS1.Rows - 1
            MS1.Row = i
            For j = 0 To 4
                MS1.Col = j
                s1 = s1 & MS1.Text & "~"
            Next j
        Next i
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(s1)
        MsgBox("Таблица скопирована.", vbInformation+vbOkOnly,"Таблица")

    End Sub
	
	Private Sub MS1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MS1.Enter
		
	End Sub
	
	''' <summary>
	''' Edits the double-clicked cell by its column and marks its row as selected. Column 0 cannot
	''' be edited.
	''' </summary>
	Private Sub MS1_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MS1.DblClick
		
		Dim fx As Short
		Dim r1 As String
		Dim c As Short


        ims1row = MS1.Row
        ms_color()
        ' Column 4 asks for the angle of the foundations and axes tied to this point and asks
        ' again until its absolute value is below 90. An empty answer reads as 0, so it is
        ' accepted and stored as empty.
        If MS1.Col = 4 Then
10:         r1 = InputBox("Задайте угол поворота в градусах объектов (фундаменты и оси), привязанных к текущей базовой точке, не более 90 градусов (по часовой стрелке положительное значение):", "Зеркало")
            fx = InStr(1, r1, ",", CompareMethod.Text)
            If fx > 0 Then r1 = Microsoft.VisualBasic.Left(r1, fx - 1) & "." & Microsoft.VisualBasic.Right(r1, Len(r1) - fx)
            If Math.Abs(Val(r1)) >= 90 Then
                MsgBox("Задайте угол не более 90 градусов !", vbExclamation + vbOKOnly, "Угол поворота оси")
                GoTo 10
            End If
            MS1.Text = r1
        End If


        If MS1.Col = 3 Then
            fx = MsgBox("Рисовать базовую точку на схеме ?", vbQuestion + vbYesNo, "Базовые точки")
            If fx = vbYes Then MS1.Text = "Да" Else MS1.Text = "Нет"
        Else
            ' Column 4 also reaches this branch with r1 already set, so a blank angle ends the
            ' edit here. X and Y are stored rounded to whole millimetres, while the angle keeps
            ' the text as typed after the comma swap.
            c = MS1.Col
            If MS1.Col = 0 Then Exit Sub
            If MS1.Col = 1 Then r1 = InputBox("Задайте координату Х,мм:", "Базовые точки")
            If MS1.Col = 2 Then r1 = InputBox("Задайте координату Y,мм:", "Базовые точки")
            If r1 = "" Then Exit Sub
            If MS1.Col <> 4 Then MS1.Text = Format(Val(r1), "0")
            ' The point's number is its row, which column 1 of the well and elevation grids refers
            ' to. It is written here so a newly filled row gets numbered.
            MS1.Col = 0
            MS1.Text = MS1.Row
            MS1.Col = c
            ' Filling the blank last row adds a new blank row, which keeps the rule that the last
            ' row stays empty.
            If MS1.Row = MS1.Rows - 1 Then MS1.Rows = MS1.Rows + 1
            ms_color()
        End If
		
		' After an angle edit, AxesForm.Timer1 is started and the handler pumps messages until
		' b_list becomes True again. The double-click does not return before that.
		If MS1.Col = 4 Then
			b_list = False
            AxesForm.Timer1.Enabled = True
			
			While Not b_list
				Application.DoEvents()
			End While
		End If
	End Sub
	
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		
        ' Needs at least one point besides the header and the blank last row. Val stops at the
        ' first character it cannot read, and no comma swap is done here, so "2,5" adds 2. Blank
        ' answers count as 0, and if both are zero the shift is cancelled.
        If MS1.Rows - 2 < 1 Then Exit Sub
        Dim fx As Short
        Dim dx, dy As String
        Dim c1, c2, i As Short

        fx = MsgBox("К координатам всех базовых точек будут добавлены указанные значения.", vbInformation + vbOKCancel, "Смещение координат")
        If fx = vbCancel Then Exit Sub
        dx = InputBox("К координате Х всех базовых точек будет добавлено указанное значение:", "Смещение координаты Х")
        dy = InputBox("К координате Y всех базовых точек будет добавлено указанное значение:", "Смещение координаты Y")
        If Val(dx) = 0 And Val(dy) = 0 Then Exit Sub
        c1 = MS1.Row
        c2 = MS1.Col
        MS1.Visible = False
        For i = 1 To MS1.Rows - 2
            MS1.Col = 1 : MS1.Row = i
            MS1.Text = Format((Val(MS1.Text) + Val(dx)), "0")
            MS1.Col = 2 : MS1.Row = i
            MS1.Text = Format((Val(MS1.Text) + Val(dy)), "0")
        Next i
        MS1.Visible = True
        ' The cursor is put back only when the saved position passes these checks against the
        ' cursor the loop left behind.
        If c1 >= 0 And c1 <= MS1.Row - 2 Then MS1.Row = c1
        If c2 >= 0 And c2 <= MS1.Col - 1 Then MS1.Col = c2
		
		
	End Sub
End Class
