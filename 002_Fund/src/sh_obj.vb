' Maintains a grid of extra objects, one row each: description, base point number, X and Y offsets
' from that point in mm, plan sizes in mm, a show flag, a color, a top mark and a height in
' metres. Double-click or Enter edits the current cell through a prompt. A base point number is
' checked against the first column of sh_bt.MS1. Deleting shifts later rows up. After each change,
' ms_color repaints striped rows, grays the row in ims11row1 and paints error rows red.
Option Strict Off
Option Explicit On
Imports VB=Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class sh_obj
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Row recorded by the last click or double-click; ms_color paints it gray over the stripe
	''' color.
	''' </summary>
	Dim ims11row1 As Short
	
	''' <summary>
	''' CellBackColor applies only to the current cell, so every row is visited through columns 0 to
	''' 6, and the caller's Row and Col are restored at the end. Columns 7 to 9 are not touched,
	''' which keeps the user-chosen color in column 7.
	''' </summary>
	Private Sub ms_color()
		Dim i, col, clr, row, m, clr2 As Short
        clr = 0
        ' A single row is the header alone, so there is nothing to paint.
        If ObjectsGrid.Rows = 1 Then Exit Sub
        ObjectsGrid.Visible = False
		m = ObjectsGrid.Row
		col = ObjectsGrid.Col
		clr = 0
		For row = 1 To ObjectsGrid.Rows - 1
			ObjectsGrid.Row = row
			clr2 = 0
			For i = 0 To 6
				ObjectsGrid.Col = i
				If clr = 0 Then
                    ObjectsGrid.CellBackColor = Color.White
                Else
                    ObjectsGrid.CellBackColor = ColorTranslator.FromOle(&HA7A7D3)
                End If
                'если эта строка выделена цветом
                If ObjectsGrid.Row = ims11row1 Then
                    ObjectsGrid.CellBackColor = ColorTranslator.FromOle(&HC0C0C0)
                End If
				' Once column 4 reads "Ошибка", clr2 makes columns 5 and 6 of the same row red as
				' well. Columns 0 to 3 keep their stripe, and clr2 resets at the start of each
				' row.
				If i = 4 And ObjectsGrid.Text = "Ошибка" Then ObjectsGrid.CellBackColor = Color.Red : clr2 = 1
				If i > 4 And clr2 = 1 Then ObjectsGrid.CellBackColor = Color.Red
			Next 
			' Alternates the stripe, so rows 1, 3, 5 are white and rows 2, 4 get the second color.
			If clr = 0 Then clr = 1 Else clr = 0
		Next row
		ObjectsGrid.Row = m
		ObjectsGrid.Col = col
        ObjectsGrid.Visible = True
    End Sub
	
	
	Private Sub MS1_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles ObjectsGrid.ClickEvent
		ims11row1 = ObjectsGrid.Row
		ObjectsGrid.Visible = False
		ms_color()
		ObjectsGrid.Visible = True
		ObjectsGrid.Row = ims11row1
	End Sub

    Private Sub ms1_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles ObjectsGrid.KeyPressEvent
        ' Key code 13 (Enter) behaves like a double-click on the current cell.
        If eventArgs.keyAscii = 13 Then MS1_DblClick(ObjectsGrid, New System.EventArgs())
    End Sub

	''' <summary>
	''' Unless Fund.ReportTextBox holds "exit", the close is cancelled and the form is only hidden,
	''' so it can be shown again. PlanForm is re-enabled either way.
	''' </summary>
	Private Sub sh_obj_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Me.Visible = False
		If Fund.ReportTextBox.Text <> "exit" Then
			e.Cancel = True
			PlanForm.Activate()
		End If
		PlanForm.Enabled = True
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        PlanForm.Timer1.Enabled = True
    End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim ch10, ch9, ch8, ch7, bc7, bc6, bc5, bc4, bc3 As String
		Dim i, col, i1 As Short
        ' Row 0 is the header and a one-row grid has no data, so neither can be deleted.
        If ObjectsGrid.Row = 0 Then Exit Sub
        If ObjectsGrid.Rows = 1 Then Exit Sub

        Dim choiseTypeDelete = CShort(MsgBox("Удалить текущую позицию ?", CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle), "Удаление позиции"))
        If choiseTypeDelete = CShort(MsgBoxResult.No) Then Exit Sub
		
		i1 = ObjectsGrid.Row
		col = ObjectsGrid.Col
		ObjectsGrid.Col = 0
		ch10 = ObjectsGrid.Text
		
		' Each later row is copied one row up, with the text of columns 0 to 6, 8 and 9 and the
		' color of column 7. Text1.BackColor serves as the holder for that color. With five rows,
		' deleting row 2 copies rows 3 and 4 into rows 2 and 3, and the count then drops to four.
		For i = i1 + 1 To ObjectsGrid.Rows - 1
			ObjectsGrid.Row = i
			          
            ObjectsGrid.Col = 0 : ch10 = ObjectsGrid.Text
			ObjectsGrid.Col = 1 : ch9 = ObjectsGrid.Text
			ObjectsGrid.Col = 2 : ch8 = ObjectsGrid.Text
			ObjectsGrid.Col = 3 : ch7 = ObjectsGrid.Text
			ObjectsGrid.Col = 4 : bc7 = ObjectsGrid.Text
			ObjectsGrid.Col = 5 : bc6 = ObjectsGrid.Text
			ObjectsGrid.Col = 6 : bc5 = ObjectsGrid.Text
			ObjectsGrid.Col = 8 : bc4 = ObjectsGrid.Text
			ObjectsGrid.Col = 9 : bc3 = ObjectsGrid.Text
			ObjectsGrid.Col = 7   : Text1.BackColor = ObjectsGrid.CellBackColor
					
			ObjectsGrid.Row = i - 1
			ObjectsGrid.Col = 0  : ObjectsGrid.Text = ch10
			ObjectsGrid.Col = 1  : ObjectsGrid.Text = ch9
			ObjectsGrid.Col = 2  : ObjectsGrid.Text = ch8
			ObjectsGrid.Col = 3  : ObjectsGrid.Text = ch7
			ObjectsGrid.Col = 4  : ObjectsGrid.Text = bc7
            ObjectsGrid.Col = 5  : ObjectsGrid.Text = bc6
            ObjectsGrid.Col = 6  : ObjectsGrid.Text = bc5
            ObjectsGrid.Col = 7  : ObjectsGrid.CellBackColor = Text1.BackColor
            ObjectsGrid.Col = 8  : ObjectsGrid.Text = bc4
            ObjectsGrid.Col = 9  : ObjectsGrid.Text = bc3
		Next 
		ObjectsGrid.Rows = ObjectsGrid.Rows - 1
		ObjectsGrid.Col = col
		' Deleting the last row leaves i1 past the end, so it is clamped to the new last row.
		If i1 > ObjectsGrid.Rows - 1 Then i1 = ObjectsGrid.Rows - 1
		ObjectsGrid.Row = i1
		ms_color()
    End Sub

	Private Sub MS1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ObjectsGrid.Enter
	End Sub

	Private Sub MS1_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ObjectsGrid.DblClick
		Dim chh, i, i1, i2, col As Short
        Dim st As String
		' Any runtime error in this handler jumps to the message at label 3.
		On Error GoTo 3
		' Double-clicking the last row appends a new row and keeps the cursor on the row that was
		' clicked, so a blank row stays at the bottom.
		If ObjectsGrid.Row = ObjectsGrid.Rows - 1 Then ObjectsGrid.Rows = ObjectsGrid.Rows + 1 : ObjectsGrid.Row = ObjectsGrid.Rows - 2
		ims11row1 = ObjectsGrid.Row
		ObjectsGrid.Visible = False
		ms_color()
        ObjectsGrid.Visible = True

		col = ObjectsGrid.Col

        If ObjectsGrid.Col = 0 Then
            st = InputBox("Добавьте описание объекта", "Дополнительные объекты")
            If st = "" Then Exit Sub
			ObjectsGrid.Text = st
			Exit Sub
		End If
		If ObjectsGrid.Col = 1 Then
			st = InputBox("Задайте номер базовой точки (* - не прорисовывать фундамент):", "Дополнительные объекты")
			' A base point grid with two rows counts as empty. The search loop compares rows 1 to
			' Rows - 2, so its last row is never matched.
			If sh_bt.MS1.Rows = 2 Then
				Call MsgBox("Не задано ни одной базовой точки!", MsgBoxStyle.Exclamation, "Базовые точки")
				Exit Sub
			End If
			If st = "*" Then
				ObjectsGrid.Text = "*"
				Exit Sub
			End If
			i1 = sh_bt.MS1.Row
			i2 = sh_bt.MS1.Col
			sh_bt.MS1.Col = 0
			For i = 1 To sh_bt.MS1.Rows - 2
				sh_bt.MS1.Row = i
				' Compares the values as numbers, so "3" matches "3.0". A match jumps to 456,
				' where sh_bt's cursor is restored, and the number is then stored rounded by the
				' "0" format.
				If Val(st) = CDbl(Val(sh_bt.MS1.Text)) Then GoTo 456
			Next 
			sh_bt.MS1.Row = i1
			sh_bt.MS1.Col = i2
			Call MsgBox("Базовая точка №" & Str(Val(st)) & " не задана!", MsgBoxStyle.Critical, "Базовые точки")
			Exit Sub
		End If
456:
		If ObjectsGrid.Col = 1 Then sh_bt.MS1.Row = i1 : sh_bt.MS1.Col = i2
        If ObjectsGrid.Col = 2 Then st = InputBox("Задайте привязку X центра объекта к базовой точке,мм:", "Дополнительные объекты")
		If ObjectsGrid.Col = 3 Then st = InputBox("Задайте привязку Y центра объекта к базовой точке,мм:", "Дополнительные объекты")
		If ObjectsGrid.Col = 4 Then st = InputBox("Задайте размер в плане X объекта,мм:", "Дополнительные объекты")
		If ObjectsGrid.Col = 5 Then st = InputBox("Задайте размер в плане Y объекта,мм:", "Дополнительные объекты")
        If ObjectsGrid.Col = 6 Then
            Dim choiceHide = CShort(MsgBox("Отображать на схеме ?", CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle), "Дополнительные объекты"))
            If choiceHide = CShort(MsgBoxResult.Yes) Then
                ObjectsGrid.Text = "да"
            Else : ObjectsGrid.Text = "нет"
            End If
            Exit Sub
		End If
		' Only the cell color changes here, and cancelling the dialog leaves it as it was.
		If ObjectsGrid.Col = 7 Then
			If Cdia1Color.ShowDialog() = System.Windows.Forms.DialogResult.OK Then ObjectsGrid.CellBackColor = Cdia1Color.Color
			Exit Sub
        End If


        If ObjectsGrid.Col = 8 Then
            st = InputBox("Задайте относительную отметку верха объекта,м:", "Дополнительные объекты")
            ' Val reads only a period as the decimal separator, so the first comma is replaced.
            ' For example, "1,25" becomes 1.25 and is shown as "1.25", while 2 is shown as "2.0".
            chh = InStr(1, st, ",", CompareMethod.Text)
            If (chh > 0) Then
                st = VB.Left(st, chh - 1) & "." & VB.Right(st, Len(st) - chh)
            End If
        End If
        If ObjectsGrid.Col = 9 Then
            st = InputBox("Задайте высоту объекта,м:", "Дополнительные объекты")
            chh = InStr(1, st, ",", CompareMethod.Text)
            If (chh > 0) Then
                st = VB.Left(st, chh - 1) & "." & VB.Right(st, Len(st) - chh)
            End If
        End If
        ' An empty or cancelled prompt leaves the cell unchanged. Columns 8 and 9 keep up to three
        ' decimals, and all other columns are rounded to whole numbers.
        If st = "" Then Exit Sub
        If ObjectsGrid.Col = 8 Or ObjectsGrid.Col = 9 Then
            ObjectsGrid.Text = VB6.Format(Val(st), "0.0##")
        Else : ObjectsGrid.Text = VB6.Format(Val(st), "0")
        End If
        ObjectsGrid.Col = col
        ObjectsGrid.Visible = False
		ms_color()
		ObjectsGrid.Visible = True
        ObjectsGrid.Focus()
        Exit Sub
3:
        Call MsgBox("Ошибка исполнения - проверьте заданы ли базовые точки и скважины.", MsgBoxStyle.Critical, "Сообщение")
    End Sub
End Class
