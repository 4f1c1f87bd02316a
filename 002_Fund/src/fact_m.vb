' Форма fact_m: Назначение фактических марок и расход материалов (файла формы в проекте не было; элементы - те, что использует код программы).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class fact_m
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	Private components As System.ComponentModel.IContainer
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents m_podg As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents m_podl As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents m_pdb As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents m_unik As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' Indices 0 to 7 are all created hidden, as are MainMenu1 with its four items, Text1 and
	''' Text3.
	''' </summary>
	Public WithEvents Check1 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents _Check1_0 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_1 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_2 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_3 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_4 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_5 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_6 As System.Windows.Forms.CheckBox
	Public WithEvents _Check1_7 As System.Windows.Forms.CheckBox
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents P1 As System.Windows.Forms.PictureBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	''' <summary>
	''' Read-only, with no row headers or new-row line; naznach fills its four columns: mark, actual
	''' mark, concrete volume and blinding volume.
	''' </summary>
	Public WithEvents Grid1 As System.Windows.Forms.DataGridView
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.Check1 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(components)
		Me.m_podg = New System.Windows.Forms.ToolStripMenuItem()
		Me.m_podl = New System.Windows.Forms.ToolStripMenuItem()
		Me.m_pdb = New System.Windows.Forms.ToolStripMenuItem()
		Me.m_unik = New System.Windows.Forms.ToolStripMenuItem()
		Me._Check1_0 = New System.Windows.Forms.CheckBox()
		Me._Check1_1 = New System.Windows.Forms.CheckBox()
		Me._Check1_2 = New System.Windows.Forms.CheckBox()
		Me._Check1_3 = New System.Windows.Forms.CheckBox()
		Me._Check1_4 = New System.Windows.Forms.CheckBox()
		Me._Check1_5 = New System.Windows.Forms.CheckBox()
		Me._Check1_6 = New System.Windows.Forms.CheckBox()
		Me._Check1_7 = New System.Windows.Forms.CheckBox()
		Me.Check2 = New System.Windows.Forms.CheckBox()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.Text2 = New System.Windows.Forms.TextBox()
		Me.Text3 = New System.Windows.Forms.TextBox()
		Me.P1 = New System.Windows.Forms.PictureBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Grid1 = New System.Windows.Forms.DataGridView()
		CType(Me.Check1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.m_podg.Name = "m_podg"
		Me.m_podg.Visible = False
		Me.m_podg.Text = "m_podg"
		Me.m_podl.Name = "m_podl"
		Me.m_podl.Visible = False
		Me.m_podl.Text = "m_podl"
		Me.m_pdb.Name = "m_pdb"
		Me.m_pdb.Visible = False
		Me.m_pdb.Text = "m_pdb"
		Me.m_unik.Name = "m_unik"
		Me.m_unik.Visible = False
		Me.m_unik.Text = "m_unik"
		Me._Check1_0.Location = New System.Drawing.Point(8, 33)
		Me._Check1_0.Name = "_Check1_0"
		Me._Check1_0.Visible = False
		Me._Check1_0.Size = New System.Drawing.Size(190, 24)
		Me._Check1_0.Text = "_Check1_0"
		Me.Check1.SetIndex(Me._Check1_0, CType(0, Short))
		Me._Check1_1.Location = New System.Drawing.Point(208, 33)
		Me._Check1_1.Name = "_Check1_1"
		Me._Check1_1.Visible = False
		Me._Check1_1.Size = New System.Drawing.Size(190, 24)
		Me._Check1_1.Text = "_Check1_1"
		Me.Check1.SetIndex(Me._Check1_1, CType(1, Short))
		Me._Check1_2.Location = New System.Drawing.Point(408, 33)
		Me._Check1_2.Name = "_Check1_2"
		Me._Check1_2.Visible = False
		Me._Check1_2.Size = New System.Drawing.Size(190, 24)
		Me._Check1_2.Text = "_Check1_2"
		Me.Check1.SetIndex(Me._Check1_2, CType(2, Short))
		Me._Check1_3.Location = New System.Drawing.Point(608, 33)
		Me._Check1_3.Name = "_Check1_3"
		Me._Check1_3.Visible = False
		Me._Check1_3.Size = New System.Drawing.Size(190, 24)
		Me._Check1_3.Text = "_Check1_3"
		Me.Check1.SetIndex(Me._Check1_3, CType(3, Short))
		Me._Check1_4.Location = New System.Drawing.Point(8, 61)
		Me._Check1_4.Name = "_Check1_4"
		Me._Check1_4.Visible = False
		Me._Check1_4.Size = New System.Drawing.Size(190, 24)
		Me._Check1_4.Text = "_Check1_4"
		Me.Check1.SetIndex(Me._Check1_4, CType(4, Short))
		Me._Check1_5.Location = New System.Drawing.Point(208, 61)
		Me._Check1_5.Name = "_Check1_5"
		Me._Check1_5.Visible = False
		Me._Check1_5.Size = New System.Drawing.Size(190, 24)
		Me._Check1_5.Text = "_Check1_5"
		Me.Check1.SetIndex(Me._Check1_5, CType(5, Short))
		Me._Check1_6.Location = New System.Drawing.Point(408, 61)
		Me._Check1_6.Name = "_Check1_6"
		Me._Check1_6.Visible = False
		Me._Check1_6.Size = New System.Drawing.Size(190, 24)
		Me._Check1_6.Text = "_Check1_6"
		Me.Check1.SetIndex(Me._Check1_6, CType(6, Short))
		Me._Check1_7.Location = New System.Drawing.Point(608, 61)
		Me._Check1_7.Name = "_Check1_7"
		Me._Check1_7.Visible = False
		Me._Check1_7.Size = New System.Drawing.Size(190, 24)
		Me._Check1_7.Text = "_Check1_7"
		Me.Check1.SetIndex(Me._Check1_7, CType(7, Short))
		Me.Check2.Location = New System.Drawing.Point(8, 8)
		Me.Check2.Name = "Check2"
		Me.Check2.Size = New System.Drawing.Size(390, 24)
		Me.Check2.Text = "Фактические марки в таблице марок и в экспорте в Revit"
		Me.Label1.Location = New System.Drawing.Point(408, 11)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(190, 20)
		Me.Label1.Text = "Буквенный индекс марки"
		Me.Text2.Location = New System.Drawing.Point(608, 8)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(190, 24)
		Me.Text1.Location = New System.Drawing.Point(8, 117)
		Me.Text1.Name = "Text1"
		Me.Text1.Visible = False
		Me.Text1.Size = New System.Drawing.Size(190, 24)
		Me.Text3.Location = New System.Drawing.Point(208, 117)
		Me.Text3.Name = "Text3"
		Me.Text3.Visible = False
		Me.Text3.Size = New System.Drawing.Size(190, 24)
		Me.P1.Location = New System.Drawing.Point(8, 40)
		Me.P1.Name = "P1"
		Me.P1.Size = New System.Drawing.Size(190, 200)
		Me.Grid1.Location = New System.Drawing.Point(208, 40)
		Me.Grid1.Name = "Grid1"
		Me.Grid1.Size = New System.Drawing.Size(590, 200)
		Me.Grid1.ReadOnly = True
		Me.Grid1.AllowUserToAddRows = False
		Me.Grid1.RowHeadersVisible = False
		Me.Grid1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
		Me.Grid1.ColumnCount = 4
		Me.Grid1.Columns(0).HeaderText = "Марка"
		Me.Grid1.Columns(1).HeaderText = "Фактическая марка"
		Me.Grid1.Columns(2).HeaderText = "Бетон, м3"
		Me.Grid1.Columns(3).HeaderText = "Подбетонка, м3"
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_podg, Me.m_podl, Me.m_pdb, Me.m_unik})
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Visible = False
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(816, 248)
		Me.Controls.Add(Me._Check1_0)
		Me.Controls.Add(Me._Check1_1)
		Me.Controls.Add(Me._Check1_2)
		Me.Controls.Add(Me._Check1_3)
		Me.Controls.Add(Me._Check1_4)
		Me.Controls.Add(Me._Check1_5)
		Me.Controls.Add(Me._Check1_6)
		Me.Controls.Add(Me._Check1_7)
		Me.Controls.Add(Me.Check2)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Text2)
		Me.Controls.Add(Me.Text3)
		Me.Controls.Add(Me.P1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Grid1)
		Me.Controls.Add(Me.MainMenu1)
		Me.MainMenuStrip = Me.MainMenu1
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "fact_m"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Назначение фактических марок и расход материалов"
		CType(Me.Check1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region

	' Окно открыто (Ctrl+M) или изменен буквенный индекс: марки получают фактические марки, таблица - их расход материалов.
	Private Sub fact_m_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
		If Me.Visible Then naznach()
	End Sub

	Private Sub Text2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.TextChanged
		' Fires on every keystroke in Text2, so all actual marks are renumbered with each change
		' to the letter index.
		If Me.Visible Then naznach()
	End Sub

	' Фактическая марка sfm(i, 1) - буквенный индекс Text2 и номер. Строки с тем же именем (комбинации одной марки)
	' и марки с тем же фундаментом, что у прежней марки, получают ее фактическую марку; прочие - следующий номер.
	' Таблица: каждая марка один раз, ее объем бетона и подбетонки, внизу - итог.
	Private Sub naznach()
		Dim i, j, n As Short
		Dim vb, vp, sb, sp As Double
		n = 0 : sb = 0 : sp = 0
		' Rows are rebuilt from scratch on each call, so repeated calls never duplicate them.
		Grid1.Rows.Clear()
		For i = 1 To kk
			' Stops at the first earlier row with the same name or an identical foundation; if
			' none matches, the loop ends with j = i.
			For j = 1 To i - 1
				If sname(j) = sname(i) Or ravny(i, j) Then Exit For
			Next j
			If j < i Then
				' The earlier row already holds its final value, so copying it keeps every match
				' consistent.
				sfm(i, 1) = sfm(j, 1)
			Else
				n = n + 1
				' Numbers count only distinct foundations: with Text2 "F" and rows A, A, B where B
				' differs, the rows get F1, F1, F2.
				sfm(i, 1) = Text2.Text & Format(n, "0")
			End If
			For j = 1 To i - 1
				If sname(j) = sname(i) Then Exit For
			Next j
			' Only the first row of each name reaches the grid, so in the A, A, B example the grid
			' lists A and B and the totals count A once.
			If j = i Then
				vb = vbet(i) : vp = vpodb(i)
				sb = sb + vb : sp = sp + vp
				Grid1.Rows.Add(sname(i), sfm(i, 1), Format(vb, "0.0##"), Format(vp, "0.0##"))
			End If
		Next i
		Grid1.Rows.Add("Итого", "", Format(sb, "0.0##"), Format(sp, "0.0##"))
	End Sub

	' Один фундамент: те же размеры подошвы, высота, плита, подколонник(и) и их смещение, подбетонка, бетон, ступени и армирование.
	Private Function ravny(ByVal i As Short, ByVal j As Short) As Boolean
		Dim k As Short
		' Equality must be exact for these fourteen f columns, every igemp column and sfm columns
		' 2 to 6; the first difference returns False.
		For Each k In New Short() {3, 13, 14, 19, 20, 21, 22, 57, 75, 82, 84, 89, 95, 129}
			If f(i, k) <> f(j, k) Then Return False
		Next k
		For k = 0 To UBound(igemp, 2)
			If igemp(i, k) <> igemp(j, k) Then Return False
		Next k
		For k = 2 To 6
			If sfm(i, k) <> sfm(j, k) Then Return False
		Next k
		Return True
	End Function

	' Объем бетона фундамента, м3, как в расчете стоимости (Fund.31.vb): три ступени (высоты igemp(,7..9), уступы
	' igemp(,1..5), igemp(,10..14), мм; f(,89) = 1 - круглые) и подколонник до высоты f(,3), два при f(,75) = 1, 2,
	' четыре при 3. Марка без размеров подошвы (f(,13) <= 0) или без ступеней (igemp(,1) < 0) - 0.
	Private Function vbet(ByVal s As Short) As Double
		Dim a, b, v, g As Double
		Dim k As Short
		If f(s, 13) <= 0 Or igemp(s, 1) < 0 Then Return 0
		b = f(s, 14) : a = f(s, 13) : v = 0
		For k = 0 To 2
			If k > 0 Then
				' Step k narrows b by igemp(,k) + igemp(,k+9) and a by igemp(,k+3) + igemp(,k+12),
				' in mm; the cuts accumulate, and step 0 uses the full base.
				b = b - (igemp(s, k) + igemp(s, k + 9)) / 1000
				a = a - (igemp(s, k + 3) + igemp(s, k + 12)) / 1000
			End If
			' Example: a 2 x 2 m base with 300 mm steps and 200 mm offsets on each side at each
			' step gives 1.2 + 0.768 + 0.432 = 2.4 m3. Round steps use only b, as the diameter.
			If f(s, 89) = 0 Then v = v + b * a * igemp(s, k + 7) / 1000 Else v = v + 3.1415 * b ^ 2 / 4 * igemp(s, k + 7) / 1000
		Next k
		' CDbl makes the three heights sum as Double rather than in igemp's element type. In the
		' example, f(,3) = 1.5 m leaves 0.6 m, and a 600 x 600 mm pedestal adds 0.216 m3.
		g = f(s, 3) - (CDbl(igemp(s, 7)) + igemp(s, 8) + igemp(s, 9)) / 1000
		If f(s, 89) = 0 Then g = f(s, 19) / 1000 * f(s, 20) / 1000 * g Else g = 3.1415 * (f(s, 19) / 1000) ^ 2 / 4 * g
		' Any other f(,75) value keeps a single pedestal.
		If f(s, 75) = 1 Or f(s, 75) = 2 Then g = 2 * g
		If f(s, 75) = 3 Then g = 4 * g
		Return v + g
	End Function

	' Объем бетона подбетонки, м3 (Fund.31.vb): высота f(,82), м, под подошвой, шире ее на f(,84), мм, с каждой стороны.
	Private Function vpodb(ByVal s As Short) As Double
		If f(s, 13) <= 0 Or f(s, 82) <= 0 Then Return 0
		' Example: f(,82) = 0.1 m, f(,84) = 100 mm and a 2 x 2 m base give 0.1 x 2.2 x 2.2 = 0.484
		' m3.
		Return f(s, 82) * (f(s, 84) * 2 / 1000 + f(s, 13)) * (f(s, 84) * 2 / 1000 + f(s, 14))
	End Function

	''' <summary>
	''' Closing works as in armir: hide, cancel unless ReportTextBox holds "exit", and return to
	''' Fund.
	''' </summary>
	Private Sub fact_m_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Закрытие только скрывает окно (кроме выхода из программы) и возвращает окно, из которого оно открыто.
		Me.Visible = False
		If Fund.ReportTextBox.Text <> "exit" Then
			e.Cancel = True
			Fund.Enabled = True
			Fund.Activate()
		End If
	End Sub
End Class
