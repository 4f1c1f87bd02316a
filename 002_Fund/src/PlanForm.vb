' Форма PlanForm: Схема (файла формы в проекте не было; элементы - те, что использует код программы).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class PlanForm
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	Private components As System.ComponentModel.IContainer
	Public WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
	Public WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripButton45 As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripButton48 As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripButton49 As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripButton411 As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripButton471 As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripButton501 As System.Windows.Forms.ToolStripButton
	Public WithEvents ToolStripButton4111 As System.Windows.Forms.ToolStripButton
	Public WithEvents Ch1 As System.Windows.Forms.CheckBox
	Public WithEvents ch2 As System.Windows.Forms.CheckBox
	Public WithEvents CheckBox5 As System.Windows.Forms.CheckBox
	Public WithEvents CheckBox6 As System.Windows.Forms.CheckBox
	Public WithEvents CheckBox7 As System.Windows.Forms.CheckBox
	Public WithEvents TextBox1 As System.Windows.Forms.TextBox
	Public WithEvents TextBox2 As System.Windows.Forms.TextBox
	Public WithEvents TextBox3 As System.Windows.Forms.TextBox
	Public WithEvents TextBox4 As System.Windows.Forms.TextBox
	Public WithEvents TextBox5 As System.Windows.Forms.TextBox
	Public WithEvents Button1 As System.Windows.Forms.Button
	Public WithEvents Button2 As System.Windows.Forms.Button
	Public WithEvents Button3 As System.Windows.Forms.Button
	Public WithEvents Button4 As System.Windows.Forms.Button
	Public WithEvents Button5 As System.Windows.Forms.Button
	Public WithEvents dgv1 As System.Windows.Forms.DataGridView
	''' <summary>
	''' PB1 is a hosted ActiveX progress bar, which is why InitializeComponent brackets its setup
	''' with ISupportInitialize BeginInit and EndInit.
	''' </summary>
	Public WithEvents PB1 As AxComctlLib.AxProgressBar
	''' <summary>
	''' Both timers act as one-shot triggers: each tick handler switches its timer off first, so it
	''' runs once each time it is enabled.
	''' </summary>
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents Timer3 As System.Windows.Forms.Timer
	Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
		Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton45 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton48 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton49 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton411 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton471 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton501 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton4111 = New System.Windows.Forms.ToolStripButton()
		Me.Ch1 = New System.Windows.Forms.CheckBox()
		Me.ch2 = New System.Windows.Forms.CheckBox()
		Me.CheckBox5 = New System.Windows.Forms.CheckBox()
		Me.CheckBox6 = New System.Windows.Forms.CheckBox()
		Me.CheckBox7 = New System.Windows.Forms.CheckBox()
		Me.TextBox1 = New System.Windows.Forms.TextBox()
		Me.TextBox2 = New System.Windows.Forms.TextBox()
		Me.TextBox3 = New System.Windows.Forms.TextBox()
		Me.TextBox4 = New System.Windows.Forms.TextBox()
		Me.TextBox5 = New System.Windows.Forms.TextBox()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.Button2 = New System.Windows.Forms.Button()
		Me.Button3 = New System.Windows.Forms.Button()
		Me.Button4 = New System.Windows.Forms.Button()
		Me.Button5 = New System.Windows.Forms.Button()
		Me.dgv1 = New System.Windows.Forms.DataGridView()
		Me.PB1 = New AxComctlLib.AxProgressBar()
		CType(Me.PB1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.SuspendLayout()
		Me.ToolStripButton1.Name = "ToolStripButton1"
		Me.ToolStripButton1.Text = "Базовые точки"
		Me.ToolStripButton2.Name = "ToolStripButton2"
		Me.ToolStripButton2.Text = "Фундаменты"
		Me.ToolStripButton3.Name = "ToolStripButton3"
		Me.ToolStripButton3.Text = "Скважины"
		Me.ToolStripButton4.Name = "ToolStripButton4"
		Me.ToolStripButton4.Text = "Оси"
		Me.ToolStripButton5.Name = "ToolStripButton5"
		Me.ToolStripButton5.Text = "Дополнительные объекты"
		Me.ToolStripButton6.Name = "ToolStripButton6"
		Me.ToolStripButton6.Text = "Котлован"
		Me.ToolStripButton6.Visible = False
		Me.ToolStripButton7.Name = "ToolStripButton7"
		Me.ToolStripButton7.Text = "Искусственные скважины"
		Me.ToolStripButton45.Name = "ToolStripButton45"
		Me.ToolStripButton45.Text = "ToolStripButton45"
		Me.ToolStripButton45.Visible = False
		Me.ToolStripButton48.Name = "ToolStripButton48"
		Me.ToolStripButton48.Text = "ToolStripButton48"
		Me.ToolStripButton48.Visible = False
		Me.ToolStripButton49.Name = "ToolStripButton49"
		Me.ToolStripButton49.Text = "ToolStripButton49"
		Me.ToolStripButton49.Visible = False
		Me.ToolStripButton411.Name = "ToolStripButton411"
		Me.ToolStripButton411.Text = "ToolStripButton411"
		Me.ToolStripButton411.Visible = False
		Me.ToolStripButton471.Name = "ToolStripButton471"
		Me.ToolStripButton471.Text = "ToolStripButton471"
		Me.ToolStripButton471.Visible = False
		Me.ToolStripButton501.Name = "ToolStripButton501"
		Me.ToolStripButton501.Text = "ToolStripButton501"
		Me.ToolStripButton501.Visible = False
		Me.ToolStripButton4111.Name = "ToolStripButton4111"
		Me.ToolStripButton4111.Text = "ToolStripButton4111"
		Me.ToolStripButton4111.Visible = False
		Me.Ch1.Location = New System.Drawing.Point(8, 33)
		Me.Ch1.Name = "Ch1"
		Me.Ch1.Size = New System.Drawing.Size(190, 24)
		Me.Ch1.Text = "Ch1"
		Me.Ch1.Visible = False
		Me.ch2.Location = New System.Drawing.Point(208, 33)
		Me.ch2.Name = "ch2"
		Me.ch2.Size = New System.Drawing.Size(190, 24)
		Me.ch2.Text = "ch2"
		Me.ch2.Visible = False
		Me.CheckBox5.Location = New System.Drawing.Point(408, 33)
		Me.CheckBox5.Name = "CheckBox5"
		Me.CheckBox5.Size = New System.Drawing.Size(190, 24)
		Me.CheckBox5.Text = "CheckBox5"
		Me.CheckBox5.Visible = False
		Me.CheckBox6.Location = New System.Drawing.Point(608, 33)
		Me.CheckBox6.Name = "CheckBox6"
		Me.CheckBox6.Size = New System.Drawing.Size(190, 24)
		Me.CheckBox6.Text = "CheckBox6"
		Me.CheckBox6.Visible = False
		Me.CheckBox7.Location = New System.Drawing.Point(8, 61)
		Me.CheckBox7.Name = "CheckBox7"
		Me.CheckBox7.Size = New System.Drawing.Size(190, 24)
		Me.CheckBox7.Text = "CheckBox7"
		Me.CheckBox7.Visible = False
		Me.TextBox1.Location = New System.Drawing.Point(208, 61)
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(190, 24)
		Me.TextBox1.Visible = False
		Me.TextBox2.Location = New System.Drawing.Point(408, 61)
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Size = New System.Drawing.Size(190, 24)
		Me.TextBox2.Visible = False
		Me.TextBox3.Location = New System.Drawing.Point(608, 61)
		Me.TextBox3.Name = "TextBox3"
		Me.TextBox3.Size = New System.Drawing.Size(190, 24)
		Me.TextBox3.Visible = False
		Me.TextBox4.Location = New System.Drawing.Point(8, 89)
		Me.TextBox4.Name = "TextBox4"
		Me.TextBox4.Size = New System.Drawing.Size(190, 24)
		Me.TextBox4.Visible = False
		Me.TextBox5.Location = New System.Drawing.Point(208, 89)
		Me.TextBox5.Name = "TextBox5"
		Me.TextBox5.Size = New System.Drawing.Size(190, 24)
		Me.TextBox5.Visible = False
		Me.Button1.Location = New System.Drawing.Point(408, 89)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(190, 24)
		Me.Button1.Text = "Button1"
		Me.Button1.Visible = False
		Me.Button2.Location = New System.Drawing.Point(608, 89)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(190, 24)
		Me.Button2.Text = "Button2"
		Me.Button2.Visible = False
		Me.Button3.Location = New System.Drawing.Point(8, 117)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(190, 24)
		Me.Button3.Text = "Button3"
		Me.Button3.Visible = False
		Me.Button4.Location = New System.Drawing.Point(208, 117)
		Me.Button4.Name = "Button4"
		Me.Button4.Size = New System.Drawing.Size(190, 24)
		Me.Button4.Text = "Button4"
		Me.Button4.Visible = False
		Me.Button5.Location = New System.Drawing.Point(408, 117)
		Me.Button5.Name = "Button5"
		Me.Button5.Size = New System.Drawing.Size(190, 24)
		Me.Button5.Text = "Button5"
		Me.Button5.Visible = False
		Me.dgv1.Location = New System.Drawing.Point(8, 145)
		Me.dgv1.Name = "dgv1"
		Me.dgv1.Size = New System.Drawing.Size(796, 150)
		Me.dgv1.Columns.Add("Column1", "1")
		Me.dgv1.Columns.Add("Column2", "2")
		Me.dgv1.Columns.Add("Column3", "3")
		Me.dgv1.Columns.Add("Column4", "4")
		Me.dgv1.Columns.Add("Column5", "5")
		Me.dgv1.Columns.Add("Column6", "6")
		Me.dgv1.Visible = False
		Me.PB1.Location = New System.Drawing.Point(8, 31)
		Me.PB1.Name = "PB1"
		Me.PB1.Size = New System.Drawing.Size(912, 20)
		Me.PB1.Visible = False
		CType(Me.PB1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PictureBox1.BackColor = System.Drawing.Color.White
		Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox1.Location = New System.Drawing.Point(8, 57)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(912, 420)
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton45, Me.ToolStripButton48, Me.ToolStripButton49, Me.ToolStripButton411, Me.ToolStripButton471, Me.ToolStripButton501, Me.ToolStripButton4111})
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(928, 485)
		Me.Controls.Add(Me.Ch1)
		Me.Controls.Add(Me.ch2)
		Me.Controls.Add(Me.CheckBox5)
		Me.Controls.Add(Me.CheckBox6)
		Me.Controls.Add(Me.CheckBox7)
		Me.Controls.Add(Me.TextBox1)
		Me.Controls.Add(Me.TextBox2)
		Me.Controls.Add(Me.TextBox3)
		Me.Controls.Add(Me.TextBox4)
		Me.Controls.Add(Me.TextBox5)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.Button3)
		Me.Controls.Add(Me.Button4)
		Me.Controls.Add(Me.Button5)
		Me.Controls.Add(Me.dgv1)
		Me.Controls.Add(Me.PB1)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "PlanForm"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Схема"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region

	Private Sub PlanForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Закрытие только скрывает окно (кроме выхода из программы) и возвращает окно, из которого оно открыто.
		Me.Visible = False
		' The form really closes only when Fund.ReportTextBox holds "exit". Otherwise closing is
		' cancelled and control returns to Fund.
		If Fund.ReportTextBox.Text <> "exit" Then
			e.Cancel = True
			Fund.Enabled = True
			Fund.Activate()
		End If
	End Sub

	Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
		' Each toolbar button disables the schema before showing a table form, so the schema
		' cannot be edited meanwhile. Nothing in this form re-enables it.
		Me.Enabled = False
		sh_bt.Show()
	End Sub

	Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
		Me.Enabled = False
		sh_f.Show()
	End Sub

	Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
		Me.Enabled = False
		WellsForm.Show()
	End Sub

	Private Sub ToolStripButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
		Me.Enabled = False
		AxesForm.Show()
	End Sub

	Private Sub ToolStripButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
		Me.Enabled = False
		sh_obj.Show()
	End Sub

	Private Sub ToolStripButton7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
		Me.Enabled = False
		plan_skv.Show()
	End Sub

	' Масштаб схемы: пикселей на мм, и точка (ox, oy) картинки, где лежит точка (xmin, ymin) плана, мм.
	Dim msc, xmin, ymin, ox, oy As Single

	' "Применить" в таблицах схемы: план рисуется заново.
	Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		Timer1.Enabled = False
		ris_plan()
	End Sub

	' i_trans_plan = 2: искусственные скважины под отмеченными в plan_skv фундаментами;
	' 1 и 3: следующий щелчок по схеме задает положение скважины (PictureBox1_MouseDown).
	Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
		Timer3.Enabled = False
		' Mode 2 is cleared before isk_skv runs, and the wells it adds are then redrawn.
		If i_trans_plan = 2 Then
			i_trans_plan = 0
			isk_skv()
			ris_plan()
		ElseIf i_trans_plan = 1 Or i_trans_plan = 3 Then
			' The cross cursor shows that the next click on the picture is a placement;
			' PictureBox1_MouseDown consumes it.
			PictureBox1.Cursor = System.Windows.Forms.Cursors.Cross
		End If
	End Sub

	Private Sub PlanForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
		' The plan is redrawn on every show, so edits made in the table forms appear.
		If Me.Visible Then ris_plan()
	End Sub

	' Координаты базовой точки n (строка sh_bt.MS1) и ее угол поворота; False, если точка не задана.
	Private Function baz_t(ByVal n As Integer, ByRef x As Single, ByRef y As Single, ByRef ug As Single) As Boolean
		' Valid rows are 1 to Rows-2, so the grid's last row is never a base point; with Rows = 5,
		' n can be 1..3. Column 1 is X, column 2 is Y and column 4 is the angle. The call leaves
		' MS1's current cell moved, which ris_plan undoes.
		If n < 1 Or n > sh_bt.MS1.Rows - 2 Then Return False
		sh_bt.MS1.Row = n
		sh_bt.MS1.Col = 1 : x = Val(sh_bt.MS1.Text)
		sh_bt.MS1.Col = 2 : y = Val(sh_bt.MS1.Text)
		sh_bt.MS1.Col = 4 : ug = Val(sh_bt.MS1.Text)
		Return True
	End Function

	' Положение скважины строки j таблицы WellsForm.MS1: базовая точка плюс привязки.
	Private Function skv_xy(ByVal j As Integer, ByRef x As Single, ByRef y As Single) As Boolean
		Dim bx, by, ug As Single
		' Column 1 holds the base point number; columns 2 and 3 hold offsets that are added as
		' they are, without the base point's angle.
		WellsForm.WellGrid.Row = j
		WellsForm.WellGrid.Col = 1
		If Not baz_t(Val(WellsForm.WellGrid.Text), bx, by, ug) Then Return False
		WellsForm.WellGrid.Col = 2 : x = bx + Val(WellsForm.WellGrid.Text)
		WellsForm.WellGrid.Col = 3 : y = by + Val(WellsForm.WellGrid.Text)
		Return True
	End Function

	' Центр подошвы фундамента строки j таблицы sh_f.MS1 (iparr(0)) и углы его подошвы A x B марки
	' (iparr(1..4)), повернутые с базовой точкой; False, если фундамент не прорисовывается.
	Private Function fund_xy(ByVal j As Integer) As Boolean
		Dim bx, by, ug, a, b As Single
		sh_f.FoundationGrid.Row = j
		sh_f.FoundationGrid.Col = 1
		If Not baz_t(Val(sh_f.FoundationGrid.Text), bx, by, ug) Then Return False
		' iparr needs indexes 0..4: the centre plus four corners.
		If UBound(iparr) < 4 Then ReDim Preserve iparr(4)
		sh_f.FoundationGrid.Col = 2 : iparr(0).X = bx + Val(sh_f.FoundationGrid.Text)
		sh_f.FoundationGrid.Col = 3 : iparr(0).Y = by + Val(sh_f.FoundationGrid.Text)
		' ish_f maps grid row j to a foundation index. Column 2 of f sets the half-width along X
		' and column 1 along Y; for example, 1.2 gives a = 600, so the corners lie 600 either side
		' of the centre. Point fields are Integer, so coordinates are rounded.
		a = f(ish_f(j), 2) * 500 : b = f(ish_f(j), 1) * 500
		iparr(1) = New Point(iparr(0).X - a, iparr(0).Y - b)
		iparr(2) = New Point(iparr(0).X + a, iparr(0).Y - b)
		iparr(3) = New Point(iparr(0).X + a, iparr(0).Y + b)
		iparr(4) = New Point(iparr(0).X - a, iparr(0).Y + b)
		lxc = bx : lyc = by : na_L = ug
		' kbugp matches the number of iparr entries filled: 5 here, 2 for an axis in ris_plan.
		kbugp = 5 : bugpy = False
		plan_skv.ugol_povorot()
		Return True
	End Function

	' Щелчок по схеме после "Задать на схеме скважину" (i_trans_plan = 3) переносит туда скважину
	' строки i_row_skv таблицы скважин, с привязкой к ее базовой точке; после "Создать искусственные
	' скважины с указанием положения на схеме" (1) там создается искусственная скважина.
	Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
		Dim x, y, bx, by, ug As Single
		' msc is 0 until ris_plan has drawn at least one point. The guard therefore also prevents
		' division by zero.
		If (i_trans_plan <> 1 And i_trans_plan <> 3) Or msc = 0 Then Exit Sub
		' This inverts pt; the picture's Y grows downward, hence oy - e.Y. For example, with msc =
		' 0.1, ox = 30 and e.X = 130, x = xmin + 1000.
		x = xmin + (e.X - ox) / msc : y = ymin + (oy - e.Y) / msc
		If i_trans_plan = 3 Then
			WellsForm.WellGrid.Row = i_row_skv
			WellsForm.WellGrid.Col = 1
			' An invalid base point is replaced by point 1. If point 1 is missing too, bx and by
			' stay 0 and the offsets become absolute.
			If Not baz_t(Val(WellsForm.WellGrid.Text), bx, by, ug) Then WellsForm.WellGrid.Text = "1" : baz_t(1, bx, by, ug)
			' Format "0" stores the offsets rounded to whole units.
			WellsForm.WellGrid.Col = 2 : WellsForm.WellGrid.Text = Format(x - bx, "0")
			WellsForm.WellGrid.Col = 3 : WellsForm.WellGrid.Text = Format(y - by, "0")
		Else
			isk_skv1(x, y, "")
		End If
		' The mode is cleared and the cursor restored, so only one click is consumed per request.
		i_trans_plan = 0
		PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
		ris_plan()
	End Sub

	' "Создать" в plan_skv: под центром подошвы каждого отмеченного фундамента - искусственная скважина.
	Private Sub isk_skv()
		Dim i, n As Integer
		Dim s As String = ""
		' FoundationsGrid rows start at 0 while FoundationGrid rows start at 1 after its header,
		' so row i maps to i+1; this relies on both grids listing foundations in the same order.
		' Column 2 is the tick box, and column 0 is the name used in messages.
		For i = 0 To plan_skv.FoundationsGrid.RowCount - 1
			If plan_skv.FoundationsGrid(2, i).Value = True Then
				If fund_xy(i + 1) Then
					s = isk_skv1(iparr(0).X, iparr(0).Y, plan_skv.FoundationsGrid(0, i).Value)
					' Only wells that were actually created are counted in the final message.
					If s <> "" Then n = n + 1
				End If
			End If
		Next i
		MsgBox("Создано искусственных скважин: " & n, MsgBoxStyle.Information, "Искусственные скважины")
	End Sub

	''' <summary>
	''' Создает в точке (x, y) искусственную скважину - копию ближайшей скважины (при plan_skv.CheckBox1 -
	''' только если у двух ближайших скважин одинаковая последовательность грунтовых элементов): строка
	''' в Скважинах (skvaj.MS3, lskv, nskv) и в таблице скважин схемы с привязкой к базовой точке
	''' ближайшей скважины. Возвращает имя новой скважины или "".
	''' </summary>
	Private Function isk_skv1(ByVal x As Single, ByVal y As Single, ByVal fund As String) As String
		Dim j, j1, j2, r, r1, q As Integer
		Dim d, d1, d2, xs, ys, bx, by, ug As Single
		Dim s1, ims As String
		j1 = 0 : j2 = 0
		' A single pass keeps the nearest well (j1) and the second nearest (j2); a new nearest
		' demotes the old one to second. With distances 5, 3, 4 the result is j1 = 2 (3) and j2 =
		' 3 (4).
		For j = 1 To WellsForm.WellGrid.Rows - 1
			If skv_xy(j, xs, ys) Then
				d = Math.Sqrt((xs - x) ^ 2 + (ys - y) ^ 2)
				If j1 = 0 Or d < d1 Then
					j2 = j1 : d2 = d1 : j1 = j : d1 = d
				ElseIf j2 = 0 Or d < d2 Then
					j2 = j : d2 = d
				End If
			End If
		Next j
		If j1 = 0 Then
			MsgBox("Нет скважин на схеме для создания искусственной скважины " & fund & ".", MsgBoxStyle.Exclamation, "Искусственные скважины")
			Return ""
		End If
		WellsForm.WellGrid.Row = j1 : WellsForm.WellGrid.Col = 0 : s1 = WellsForm.WellGrid.Text
		r1 = 0
		skvaj.BoreholeGrid.Col = 0
		' The nearest well's name is looked up in column 0 of BoreholeGrid rows 1..Rows-2; the
		' last match wins. No match returns "" without a message.
		For r = 1 To skvaj.BoreholeGrid.Rows - 2
			skvaj.BoreholeGrid.Row = r
			If skvaj.BoreholeGrid.Text = s1 Then r1 = r
		Next r
		If r1 = 0 Then Return ""
		' This check applies only when the box is ticked and a second well exists. Any
		' BoreholeGrid row named like j2 is compared column by column against r1's soil sequence.
		If plan_skv.CheckBox1.Checked And j2 > 0 Then
			WellsForm.WellGrid.Row = j2 : WellsForm.WellGrid.Col = 0
			For r = 1 To skvaj.BoreholeGrid.Rows - 2
				skvaj.BoreholeGrid.Row = r
				If skvaj.BoreholeGrid.Text = WellsForm.WellGrid.Text Then
					For q = 1 To lskv(r1, 1) + 1
						If lskv(r, q) <> lskv(r1, q) Then
							MsgBox("Скважины " & s1 & " и " & WellsForm.WellGrid.Text & " имеют разную последовательность грунтовых элементов, скважина " & fund & " не создана.", MsgBoxStyle.Exclamation, "Искусственные скважины")
							Return ""
						End If
					Next q
				End If
			Next r
		End If
		' Rows includes the header and the last row, so 1002 rows means 1000 wells, the capacity
		' stated for lskv and nskv.
		If skvaj.BoreholeGrid.Rows >= 1002 Then
			MsgBox("Общее количество скважин не более 1000 шт.", MsgBoxStyle.Exclamation, "Скважины")
			Return ""
		End If
		' Имя "Иск N" с первым свободным N.
		q = 0
		' Candidate names are tried as Иск1, Иск2, and so on; a clash clears ims and forces the
		' next number. If Иск1 and Иск2 exist, the result is Иск3.
		Do
			q = q + 1
			ims = "Иск" & q
			For r = 1 To skvaj.BoreholeGrid.Rows - 1
				skvaj.BoreholeGrid.Row = r
				If skvaj.BoreholeGrid.Text = ims Then ims = ""
			Next r
		Loop While ims = ""
		' skvaj.kopir_skv receives the source row r1 and the new name.
		skvaj.kopir_skv(r1, ims)
		' The new schema row borrows the nearest well's base point, and its offsets are computed
		' relative to that point.
		WellsForm.WellGrid.Row = j1 : WellsForm.WellGrid.Col = 1 : s1 = WellsForm.WellGrid.Text
		baz_t(Val(s1), bx, by, ug)
		WellsForm.WellGrid.Rows = WellsForm.WellGrid.Rows + 1
		WellsForm.WellGrid.Row = WellsForm.WellGrid.Rows - 1
		WellsForm.WellGrid.Col = 0 : WellsForm.WellGrid.Text = ims
		WellsForm.WellGrid.Col = 1 : WellsForm.WellGrid.Text = s1
		WellsForm.WellGrid.Col = 2 : WellsForm.WellGrid.Text = Format(x - bx, "0")
		WellsForm.WellGrid.Col = 3 : WellsForm.WellGrid.Text = Format(y - by, "0")
		Return ims
	End Function

	''' <summary>
	''' Converts plan units to picture pixels with the current scale and origin; Y is flipped so
	''' that plan north is up.
	''' </summary>
	Private Function pt(ByVal x As Single, ByVal y As Single) As PointF
		Return New PointF(ox + (x - xmin) * msc, oy - (y - ymin) * msc)
	End Function

	''' <summary>
	''' Рисует схему на PictureBox1 по таблицам: базовые точки, оси, фундаменты (подошва A x B марки
	''' с поворотом базовой точки), дополнительные объекты и скважины, в масштабе по размеру картинки.
	''' </summary>
	Public Sub ris_plan()
		Dim i, j, k As Integer
		Dim x, y, ug As Single
		Dim xs As New List(Of Single), ys As New List(Of Single)
		Dim fig As New List(Of PointF()), figc As New List(Of Color), fign As New List(Of String)
		Dim osi As New List(Of PointF()), osin As New List(Of String)
		Dim bt As New List(Of PointF), skn As New List(Of String), sk As New List(Of PointF)
		Dim r1, c1, r2, c2, r3, c3, r4, c4 As Integer
		' baz_t, skv_xy and fund_xy move the current cells of these four grids. The cells are
		' saved here and restored after collection, so the user's selection survives a redraw.
		r1 = sh_bt.MS1.Row : c1 = sh_bt.MS1.Col
		r2 = sh_f.FoundationGrid.Row : c2 = sh_f.FoundationGrid.Col
		r3 = WellsForm.WellGrid.Row : c3 = WellsForm.WellGrid.Col
		r4 = sh_obj.ObjectsGrid.Row : c4 = sh_obj.ObjectsGrid.Col

		' Every base point widens the extents, but a "Нет" in column 3 suppresses its red cross.
		For i = 1 To sh_bt.MS1.Rows - 2
			baz_t(i, x, y, ug)
			xs.Add(x) : ys.Add(y)
			sh_bt.MS1.Col = 3
			If sh_bt.MS1.Text <> "Нет" Then bt.Add(New PointF(x, y))
		Next i
		' Column 2 is the axis offset and column 3 its direction. A segment 1000 long starts at
		' the offset point and is rotated with the base point, but only its start widens the
		' extents.
		For i = 1 To AxesForm.MS1.Rows - 2
			AxesForm.MS1.Row = i
			AxesForm.MS1.Col = 1
			If baz_t(Val(AxesForm.MS1.Text), x, y, ug) Then
				lxc = x : lyc = y : na_L = ug : kbugp = 2 : bugpy = False
				If UBound(iparr) < 4 Then ReDim Preserve iparr(4)
				AxesForm.MS1.Col = 2
				k = Val(AxesForm.MS1.Text)
				AxesForm.MS1.Col = 3
				' A horizontal axis is offset in Y and runs along X; any other value gives a
				' vertical axis.
				If AxesForm.MS1.Text = "Горизонтальная" Then
					iparr(0) = New Point(x, y + k) : iparr(1) = New Point(x + 1000, y + k)
				Else
					iparr(0) = New Point(x + k, y) : iparr(1) = New Point(x + k, y + 1000)
				End If
				plan_skv.ugol_povorot()
				osi.Add(New PointF() {iparr(0), iparr(1)})
				xs.Add(iparr(0).X) : ys.Add(iparr(0).Y)
				AxesForm.MS1.Col = 0 : osin.Add(AxesForm.MS1.Text)
			End If
		Next i
		For j = 1 To sh_f.FoundationGrid.Rows - 1
			If fund_xy(j) Then
				Dim p(3) As PointF
				For k = 0 To 3
					p(k) = iparr(k + 1) : xs.Add(p(k).X) : ys.Add(p(k).Y)
				Next k
				fig.Add(p) : figc.Add(Color.Blue)
				sh_f.FoundationGrid.Col = 0 : fign.Add(sh_f.FoundationGrid.Text)
			End If
		Next j
		' Column 6 "нет" hides an object. Columns 2 and 3 offset its centre and columns 4 and 5
		' give full sizes, which are halved; objects are not rotated.
		For j = 1 To sh_obj.ObjectsGrid.Rows - 1
			sh_obj.ObjectsGrid.Row = j
			sh_obj.ObjectsGrid.Col = 1
			If baz_t(Val(sh_obj.ObjectsGrid.Text), x, y, ug) Then
				sh_obj.ObjectsGrid.Col = 6
				If sh_obj.ObjectsGrid.Text <> "нет" Then
					Dim a, b As Single
					sh_obj.ObjectsGrid.Col = 2 : x = x + Val(sh_obj.ObjectsGrid.Text)
					sh_obj.ObjectsGrid.Col = 3 : y = y + Val(sh_obj.ObjectsGrid.Text)
					sh_obj.ObjectsGrid.Col = 4 : a = Val(sh_obj.ObjectsGrid.Text) / 2
					sh_obj.ObjectsGrid.Col = 5 : b = Val(sh_obj.ObjectsGrid.Text) / 2
					fig.Add(New PointF() {New PointF(x - a, y - b), New PointF(x + a, y - b), New PointF(x + a, y + b), New PointF(x - a, y + b)})
					xs.Add(x - a) : xs.Add(x + a) : ys.Add(y - b) : ys.Add(y + b)
					sh_obj.ObjectsGrid.Col = 7
					' A cell colour with ARGB 0 is drawn black; any other colour is used as it is.
					If sh_obj.ObjectsGrid.CellBackColor.ToArgb = 0 Then figc.Add(Color.Black) Else figc.Add(sh_obj.ObjectsGrid.CellBackColor)
					sh_obj.ObjectsGrid.Col = 0 : fign.Add(sh_obj.ObjectsGrid.Text)
				End If
			End If
		Next j
		For j = 1 To WellsForm.WellGrid.Rows - 1
			If skv_xy(j, x, y) Then
				sk.Add(New PointF(x, y)) : xs.Add(x) : ys.Add(y)
				WellsForm.WellGrid.Col = 0 : skn.Add(WellsForm.WellGrid.Text)
			End If
		Next j

		sh_bt.MS1.Row = r1 : sh_bt.MS1.Col = c1
		sh_f.FoundationGrid.Row = r2 : sh_f.FoundationGrid.Col = c2
		WellsForm.WellGrid.Row = r3 : WellsForm.WellGrid.Col = c3
		sh_obj.ObjectsGrid.Row = r4 : sh_obj.ObjectsGrid.Col = c4

		Dim w As Integer = PictureBox1.ClientSize.Width, h As Integer = PictureBox1.ClientSize.Height
		Dim bmp As New Bitmap(w, h)
		Dim g As Graphics = Graphics.FromImage(bmp)
		g.Clear(Color.White)
		' With no points, the picture stays blank and msc keeps its earlier value.
		If xs.Count > 0 Then
			Dim dx, dy As Single
			xmin = xs.Min : ymin = ys.Min
			dx = xs.Max - xmin : dy = ys.Max - ymin
			' Each span is widened to at least 1000 and centred. X from 200 to 600 gives dx = 400,
			' so xmin becomes -100 and dx becomes 1000.
			If dx < 1000 Then xmin = xmin - (1000 - dx) / 2 : dx = 1000
			If dy < 1000 Then ymin = ymin - (1000 - dy) / 2 : dy = 1000
			' This keeps a 30-pixel margin on each side and one scale for both axes. For w = 900,
			' h = 400, dx = 10000 and dy = 5000, msc = min(0.084, 0.068) = 0.068, ox = 110 and oy
			' = 370.
			msc = Math.Min((w - 60) / dx, (h - 60) / dy)
			ox = (w - dx * msc) / 2 : oy = h - (h - dy * msc) / 2
			Dim pn As New Pen(Color.Gray) With {.DashStyle = Drawing2D.DashStyle.DashDot}
			For i = 0 To osi.Count - 1
				Dim p0 As PointF = pt(osi(i)(0).X, osi(i)(0).Y), p1 As PointF = pt(osi(i)(1).X, osi(i)(1).Y)
				' l is the segment's pixel length divided by (w + h). Dividing its direction by l
				' gives w + h pixels each way, so the axis line crosses the whole picture.
				Dim l As Single = Math.Sqrt((p1.X - p0.X) ^ 2 + (p1.Y - p0.Y) ^ 2) / (w + h)
				g.DrawLine(pn, p0.X - (p1.X - p0.X) / l, p0.Y - (p1.Y - p0.Y) / l, p0.X + (p1.X - p0.X) / l, p0.Y + (p1.Y - p0.Y) / l)
				g.DrawString(osin(i), Me.Font, Brushes.Gray, p0)
			Next i
			For i = 0 To fig.Count - 1
				Dim p(3) As PointF
				For k = 0 To 3 : p(k) = pt(fig(i)(k).X, fig(i)(k).Y) : Next k
				g.DrawPolygon(New Pen(figc(i), 2), p)
				' The label is placed near the middle of the diagonal from corner 0 to corner 2.
				g.DrawString(fign(i), Me.Font, Brushes.Black, (p(0).X + p(2).X) / 2 - 8, (p(0).Y + p(2).Y) / 2 - 6)
			Next i
			For i = 0 To sk.Count - 1
				Dim p As PointF = pt(sk(i).X, sk(i).Y)
				g.FillEllipse(Brushes.Green, p.X - 4, p.Y - 4, 8, 8)
				g.DrawString(skn(i), Me.Font, Brushes.Green, p.X + 5, p.Y - 14)
			Next i
			For i = 0 To bt.Count - 1
				Dim p As PointF = pt(bt(i).X, bt(i).Y)
				g.DrawLine(Pens.Red, p.X - 6, p.Y, p.X + 6, p.Y)
				g.DrawLine(Pens.Red, p.X, p.Y - 6, p.X, p.Y + 6)
			Next i
		End If
		g.Dispose()
		' The previous bitmap is disposed before it is replaced, so repeated redraws do not pile
		' up images.
		If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
		PictureBox1.Image = bmp
	End Sub
End Class
