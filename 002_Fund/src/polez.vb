' Форма polez: Нагрузки на уступы фундамента (файла формы в проекте не было; элементы - те, что использует код программы).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class polez
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Builds every control through InitializeComponent; the WithEvents fields below are what bind
	''' the Handles clauses of this class to those controls.
	''' </summary>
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
	Public WithEvents chb1 As System.Windows.Forms.CheckBox
	Public WithEvents chb2 As System.Windows.Forms.CheckBox
	Public WithEvents chb3 As System.Windows.Forms.CheckBox
	Public WithEvents chb4 As System.Windows.Forms.CheckBox
	Public WithEvents Check6 As System.Windows.Forms.CheckBox
	Public WithEvents Check7 As System.Windows.Forms.CheckBox
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents MS1 As AxMSFlexGridLib.AxMSFlexGrid
	''' <summary>
	''' MS2 holds the loads of every mark in 28 columns, and column 6 holds the mark; stroki_marki
	''' and Command2_Click find a mark's rows only by that column.
	''' </summary>
	Public WithEvents MS2 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents MS3 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents MS4 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents MS5 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents Image2 As System.Windows.Forms.PictureBox
	Public WithEvents Image6 As System.Windows.Forms.PictureBox
	Public WithEvents Image9 As System.Windows.Forms.PictureBox
	Public WithEvents Image10 As System.Windows.Forms.PictureBox
	Public WithEvents Image11 As System.Windows.Forms.PictureBox
	Public WithEvents p1 As System.Windows.Forms.PictureBox
	''' <summary>
	''' Timer1_Tick handles both timers, and whichever one fires turns itself off before filling
	''' MS3.
	''' </summary>
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents Timer2 As System.Windows.Forms.Timer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(polez))
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
		Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
		Me.chb1 = New System.Windows.Forms.CheckBox()
		Me.chb2 = New System.Windows.Forms.CheckBox()
		Me.chb3 = New System.Windows.Forms.CheckBox()
		Me.chb4 = New System.Windows.Forms.CheckBox()
		Me.Check6 = New System.Windows.Forms.CheckBox()
		Me.Check7 = New System.Windows.Forms.CheckBox()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.MS1 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.MS1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MS2 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.MS2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MS3 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.MS3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MS4 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.MS4, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MS5 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.MS5, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Image1 = New System.Windows.Forms.PictureBox()
		Me.Image2 = New System.Windows.Forms.PictureBox()
		Me.Image6 = New System.Windows.Forms.PictureBox()
		Me.Image9 = New System.Windows.Forms.PictureBox()
		Me.Image10 = New System.Windows.Forms.PictureBox()
		Me.Image11 = New System.Windows.Forms.PictureBox()
		Me.p1 = New System.Windows.Forms.PictureBox()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
		Me.SuspendLayout()
		Me.ToolStripButton1.Name = "ToolStripButton1"
		Me.ToolStripButton1.Text = "Полезная нагрузка qп1"
		Me.ToolStripButton2.Name = "ToolStripButton2"
		Me.ToolStripButton2.Text = "Полезная нагрузка qп2"
		Me.ToolStripButton3.Name = "ToolStripButton3"
		Me.ToolStripButton3.Text = "Полезная нагрузка qп3"
		Me.ToolStripButton4.Name = "ToolStripButton4"
		Me.ToolStripButton4.Text = "Полезная нагрузка qп4"
		Me.chb1.Location = New System.Drawing.Point(8, 33)
		Me.chb1.Name = "chb1"
		Me.chb1.Size = New System.Drawing.Size(190, 24)
		Me.chb1.Text = "Грунт и вода: схема 1"
		Me.chb2.Location = New System.Drawing.Point(208, 33)
		Me.chb2.Name = "chb2"
		Me.chb2.Size = New System.Drawing.Size(190, 24)
		Me.chb2.Text = "Грунт и вода: схема 2"
		Me.chb3.Location = New System.Drawing.Point(408, 33)
		Me.chb3.Name = "chb3"
		Me.chb3.Size = New System.Drawing.Size(190, 24)
		Me.chb3.Text = "Грунт и вода: схема 3"
		Me.chb4.Location = New System.Drawing.Point(608, 33)
		Me.chb4.Name = "chb4"
		Me.chb4.Size = New System.Drawing.Size(190, 24)
		Me.chb4.Text = "Грунт и вода: схема 4"
		Me.Check6.Location = New System.Drawing.Point(8, 61)
		Me.Check6.Name = "Check6"
		Me.Check6.Size = New System.Drawing.Size(190, 24)
		Me.Check6.Text = "Таблицы расчета нагрузок"
		Me.Check7.Location = New System.Drawing.Point(208, 61)
		Me.Check7.Name = "Check7"
		Me.Check7.Size = New System.Drawing.Size(190, 24)
		Me.Check7.Text = "Учитывать в плитной части"
		Me.Command2.Location = New System.Drawing.Point(408, 61)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(190, 24)
		Me.Command2.Text = "Применить"
		Me.MS1.Location = New System.Drawing.Point(8, 89)
		Me.MS1.Name = "MS1"
		Me.MS1.Size = New System.Drawing.Size(796, 150)
		CType(Me.MS1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MS1.FormatString = "№|x, мм|y, мм|a, мм|b, мм|Вид|q|Ед.|Нагрузка|Длит.|Ma, тм|Mb, тм|Ta, т|Tb, т|Отм. T, м"
		Me.MS2.Location = New System.Drawing.Point(8, 245)
		Me.MS2.Name = "MS2"
		Me.MS2.Size = New System.Drawing.Size(796, 150)
		CType(Me.MS2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MS2.Cols = 28
		Me.MS3.Location = New System.Drawing.Point(8, 401)
		Me.MS3.Name = "MS3"
		Me.MS3.Size = New System.Drawing.Size(796, 150)
		CType(Me.MS3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MS3.Cols = 15
		Me.MS4.Location = New System.Drawing.Point(8, 557)
		Me.MS4.Name = "MS4"
		Me.MS4.Size = New System.Drawing.Size(796, 150)
		CType(Me.MS4, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MS4.Cols = 10
		Me.MS5.Location = New System.Drawing.Point(8, 713)
		Me.MS5.Name = "MS5"
		Me.MS5.Size = New System.Drawing.Size(796, 150)
		CType(Me.MS5, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MS5.Cols = 10
		Me.Image1.Location = New System.Drawing.Point(8, 869)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(190, 120)
		Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
		Me.Image2.Location = New System.Drawing.Point(208, 869)
		Me.Image2.Name = "Image2"
		Me.Image2.Size = New System.Drawing.Size(190, 120)
		Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
		Me.Image6.Location = New System.Drawing.Point(408, 869)
		Me.Image6.Name = "Image6"
		Me.Image6.Size = New System.Drawing.Size(190, 120)
		Me.Image6.Image = CType(resources.GetObject("Image6.Image"), System.Drawing.Image)
		Me.Image9.Location = New System.Drawing.Point(608, 869)
		Me.Image9.Name = "Image9"
		Me.Image9.Size = New System.Drawing.Size(190, 120)
		Me.Image9.Image = CType(resources.GetObject("Image9.Image"), System.Drawing.Image)
		Me.Image10.Location = New System.Drawing.Point(8, 897)
		Me.Image10.Name = "Image10"
		Me.Image10.Size = New System.Drawing.Size(190, 120)
		Me.Image10.Image = CType(resources.GetObject("Image10.Image"), System.Drawing.Image)
		Me.Image11.Location = New System.Drawing.Point(208, 897)
		Me.Image11.Name = "Image11"
		Me.Image11.Size = New System.Drawing.Size(190, 120)
		Me.Image11.Image = CType(resources.GetObject("Image11.Image"), System.Drawing.Image)
		Me.p1.Location = New System.Drawing.Point(408, 897)
		Me.p1.Name = "p1"
		Me.p1.Size = New System.Drawing.Size(190, 120)
		Me.p1.Image = CType(resources.GetObject("p1.Image"), System.Drawing.Image)
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4})
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(816, 925)
		Me.Controls.Add(Me.chb1)
		Me.Controls.Add(Me.chb2)
		Me.Controls.Add(Me.chb3)
		Me.Controls.Add(Me.chb4)
		Me.Controls.Add(Me.Check6)
		Me.Controls.Add(Me.Check7)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.MS1)
		Me.Controls.Add(Me.MS2)
		Me.Controls.Add(Me.MS3)
		Me.Controls.Add(Me.MS4)
		Me.Controls.Add(Me.MS5)
		Me.Controls.Add(Me.Image1)
		Me.Controls.Add(Me.Image2)
		Me.Controls.Add(Me.Image6)
		Me.Controls.Add(Me.Image9)
		Me.Controls.Add(Me.Image10)
		Me.Controls.Add(Me.Image11)
		Me.Controls.Add(Me.p1)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "polez"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Нагрузки на уступы фундамента"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region

	''' <summary>
	''' Cancelling keeps this form instance, and its MS2 rows, for the next showing; when
	''' ReportTextBox holds "exit" the form is only hidden and the close goes on.
	''' </summary>
	Private Sub polez_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Закрытие только скрывает окно (кроме выхода из программы) и возвращает окно, из которого оно открыто.
		Me.Visible = False
		If Fund.ReportTextBox.Text <> "exit" Then
			e.Cancel = True
			Fund.Enabled = True
			Fund.Activate()
		End If
	End Sub

	' Строка MS1 (нагрузка на уступ): 0 №, 1-4 x, y, a, b (мм; a или b "+"/"-" - до края подошвы), 5 вид ("0" - прямоугольная
	' площадка), 6 q (т/м2, или т при единицах "т"), 7 единицы, 8 нагрузка (постоянная, полезная, грунт, qп...),
	' 9 признаки длительности, 10-13 Ma, Mb, Ta, Tb, 14 отметка приложения T, м. MS3 (таблица марки для polez_na) -
	' те же колонки на одну левее и 14 - строка MS1. MS2 (все марки, в файле проекта): колонки MS1 по kol2,
	' 6 - марка, 7 - нагрузка, 8 - признаки длительности.
	Private ReadOnly kol2() As Short = {0, 1, 2, 3, 4, 5, 14, 15, 7, 8, 9, 10, 11, 12, 13}

	Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick, Timer2.Tick
		' Fund ждет, пока s_pole не станет пустой: таблица нагрузок на уступы марки s_pole готова.
		Dim i As Short
		' Stopping the sender first means each enabling of a timer gives exactly one fill of MS3.
		CType(sender, System.Windows.Forms.Timer).Enabled = False
		' Rows = 1 keeps only the header; stroki_marki then grows MS3 to n + 2 rows, so one empty
		' row follows the data.
		MS3.Rows = 1
		' c0 = 1 skips the number column, so every MS3 column sits one to the left and column 14
		' is free; it gets the 1-based row number, e.g. 1, 2, 3 for a mark with three loads.
		For i = 1 To stroki_marki(MS3, s_pole, 1)
			MS3.Row = i : MS3.Col = 14 : MS3.Text = Format(i, "0")
		Next i
		' s_pole is cleared last because clearing it is the signal; clearing it before the loop
		' would let the waiting side read a half-filled MS3.
		s_pole = ""
	End Sub

	' Строки нагрузок марки sm из MS2 - в таблицу g с первой строки: колонки MS1 с c0-й (MS1: 0, MS3: 1) в колонки g
	' с нулевой. Возвращает их число.
	Private Function stroki_marki(ByVal g As AxMSFlexGridLib.AxMSFlexGrid, ByVal sm As String, ByVal c0 As Short) As Short
		Dim i, c, n As Short
		n = 0
		' Row 0 is the header; scanning MS2 in order keeps the loads in the order they were
		' stored.
		For i = 1 To MS2.Rows - 1
			MS2.Row = i : MS2.Col = 6
			If MS2.Text = sm Then
				n = n + 1
				' Resizing g to n + 2 on each match keeps one empty row under the last copied row;
				' with no match g keeps the rows the caller set.
				g.Rows = n + 2
				g.Row = n
				For c = c0 To 14
					' kol2 gives the MS2 column of MS1 column c, e.g. c = 6 (q) reads MS2 column
					' 14 and c = 8 (load) reads column 7; with c0 = 1 the value lands in column c
					' - 1.
					MS2.Col = kol2(c) : g.Col = c - c0
					g.Text = MS2.Text
				Next c
			End If
		Next i
		' Timer1_Tick numbers rows with this count; polez_VisibleChanged ignores it.
		Return n
	End Function

	' Нагрузки текущей марки (Fund.Text1(0)) из MS2 в MS1; последняя строка - пустая для новой нагрузки.
	Private Sub polez_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
		' Only a showing reloads, so MS1 edits not applied with Command2 are replaced by the MS2
		' rows when the form is shown again.
		If Not Me.Visible Then Exit Sub
		' Header plus one empty row; that row stays as the entry row when the mark has no loads.
		MS1.Rows = 2
		stroki_marki(MS1, Fund.Text1(0).Text, 0)
	End Sub

	' Ввод значения ячейки; значение в пустой строке начинает новую нагрузку (постоянная, т/м2, прямоугольная площадка).
	Private Sub MS1_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MS1.DblClick
		Dim r, c As Short
		Dim s As String
		r = MS1.Row : c = MS1.Col
		' The header row and the number column are not editable.
		If r < 1 Or c < 1 Then Exit Sub
		' The prompt names the column by its FormatString caption, e.g. c = 6 gives "q".
		s = InputBox("Значение (" & Split(MS1.FormatString, "|")(c) & "):", "Нагрузка на уступ", MS1.Text)
		' An empty answer, which is also what Cancel returns, leaves the cell unchanged.
		If s = "" Then Exit Sub
		' Column 8 is a load name, so only there are commas kept; the other columns get a decimal
		' point.
		If c <> 8 Then s = Replace(s, ",", ".")
		' Editing the blank last row makes it a load with defaults and appends a new blank row, so
		' MS1 always ends in one blank row, which Command2_Click skips by stopping at Rows - 2.
		If r = MS1.Rows - 1 Then
			MS1.Rows = MS1.Rows + 1
			MS1.Row = r
			MS1.Col = 0 : MS1.Text = Format(r, "0")
			MS1.Col = 5 : MS1.Text = "0"
			MS1.Col = 7 : MS1.Text = "т/м2"
			MS1.Col = 8 : MS1.Text = "постоянная"
			MS1.Col = 9 : MS1.Text = "0000"
		End If
		' The defaults moved Col, so it is set back to the clicked column before the value is
		' written.
		MS1.Col = c
		MS1.Text = s
		b_polez_red = True
	End Sub

	Private Sub chb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chb1.CheckedChanged, chb2.CheckedChanged, chb3.CheckedChanged, chb4.CheckedChanged
		' Схема нагрузок от грунта и воды - одна из четырех (f(,96) = 1...4).
		If Not CType(sender, System.Windows.Forms.CheckBox).Checked Then Exit Sub
		' Unchecking the others raises this handler again, but those calls exit at once because
		' their sender is unchecked; at most one box stays checked, and all four may be clear.
		If sender IsNot chb1 Then chb1.Checked = False
		If sender IsNot chb2 Then chb2.Checked = False
		If sender IsNot chb3 Then chb3.Checked = False
		If sender IsNot chb4 Then chb4.Checked = False
	End Sub

	' "Применить": нагрузки MS1 становятся нагрузками марки в MS2; при вводе марки их принимает кнопка Применить
	' главного окна (isoh_), иначе они сразу включаются в расчет марки i_kr (f(,49), f(,55), f(,96)).
	Private Sub Command2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.Click
		Dim i, c, n As Short
		Dim sc As String
		Dim sm As String = Fund.Text1(0).Text
		i = 1
		' All MS2 rows of the mark are removed first: the rows below are shifted up over all 28
		' columns and the last row is dropped; i is not advanced after a removal, so the row
		' shifted into place is tested too.
		Do While i <= MS2.Rows - 1
			MS2.Row = i : MS2.Col = 6
			If MS2.Text = sm Then
				For n = i To MS2.Rows - 2
					For c = 0 To 27
						MS2.Row = n + 1 : MS2.Col = c : sc = MS2.Text
						MS2.Row = n : MS2.Text = sc
					Next c
				Next n
				MS2.Rows = MS2.Rows - 1
			Else
				i = i + 1
			End If
		Loop
		' n counts the copied loads and decides f(i_kr, 49) below.
		n = 0
		' Rows 1 to Rows - 2 skip the header and the blank entry row, e.g. an MS1 of 4 rows
		' appends two loads.
		For i = 1 To MS1.Rows - 2
			n = n + 1
			MS2.Rows = MS2.Rows + 1
			MS2.Row = MS2.Rows - 1
			For c = 0 To 14
				MS1.Row = i : MS1.Col = c
				MS2.Col = kol2(c) : MS2.Text = MS1.Text
			Next c
			' No kol2 entry is 6, so the copy leaves column 6 alone and the mark is written here.
			MS2.Col = 6 : MS2.Text = sm
		Next i
		b_sohr = True
		b_polez_red = True
		' With Fund.Text1(1) shown, isoh_ = 1 hands the flags to the main window; with i_kr = 0
		' only MS2 changes.
		If Fund.Text1(1).Visible Then
			isoh_ = 1
		ElseIf i_kr > 0 Then
			f(i_kr, 96) = 0
			' A later checked box would win, but the checkbox handler leaves at most one, so
			' f(i_kr, 96) ends as 0 to 4.
			If chb1.Checked Then f(i_kr, 96) = 1
			If chb2.Checked Then f(i_kr, 96) = 2
			If chb3.Checked Then f(i_kr, 96) = 3
			If chb4.Checked Then f(i_kr, 96) = 4
			' Example: no loads and no scheme give 0; one load, or any checked scheme, gives 1.
			If n > 0 Or f(i_kr, 96) > 0 Then f(i_kr, 49) = 1 Else f(i_kr, 49) = 0
			If Check7.CheckState = CheckState.Checked Then f(i_kr, 55) = 1 Else f(i_kr, 55) = 0
		End If
		' Close runs polez_FormClosing, which hides the form and, except on "exit", gives Fund
		' back.
		Me.Close()
	End Sub
End Class
