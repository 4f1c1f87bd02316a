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
	Public WithEvents PB1 As AxComctlLib.AxProgressBar
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents Timer3 As System.Windows.Forms.Timer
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
		Me.ToolStripButton7.Name = "ToolStripButton7"
		Me.ToolStripButton7.Text = "Искусственные скважины"
		Me.ToolStripButton45.Name = "ToolStripButton45"
		Me.ToolStripButton45.Text = "ToolStripButton45"
		Me.ToolStripButton48.Name = "ToolStripButton48"
		Me.ToolStripButton48.Text = "ToolStripButton48"
		Me.ToolStripButton49.Name = "ToolStripButton49"
		Me.ToolStripButton49.Text = "ToolStripButton49"
		Me.ToolStripButton411.Name = "ToolStripButton411"
		Me.ToolStripButton411.Text = "ToolStripButton411"
		Me.ToolStripButton471.Name = "ToolStripButton471"
		Me.ToolStripButton471.Text = "ToolStripButton471"
		Me.ToolStripButton501.Name = "ToolStripButton501"
		Me.ToolStripButton501.Text = "ToolStripButton501"
		Me.ToolStripButton4111.Name = "ToolStripButton4111"
		Me.ToolStripButton4111.Text = "ToolStripButton4111"
		Me.Ch1.Location = New System.Drawing.Point(8, 33)
		Me.Ch1.Name = "Ch1"
		Me.Ch1.Size = New System.Drawing.Size(190, 24)
		Me.Ch1.Text = "Ch1"
		Me.ch2.Location = New System.Drawing.Point(208, 33)
		Me.ch2.Name = "ch2"
		Me.ch2.Size = New System.Drawing.Size(190, 24)
		Me.ch2.Text = "ch2"
		Me.CheckBox5.Location = New System.Drawing.Point(408, 33)
		Me.CheckBox5.Name = "CheckBox5"
		Me.CheckBox5.Size = New System.Drawing.Size(190, 24)
		Me.CheckBox5.Text = "CheckBox5"
		Me.CheckBox6.Location = New System.Drawing.Point(608, 33)
		Me.CheckBox6.Name = "CheckBox6"
		Me.CheckBox6.Size = New System.Drawing.Size(190, 24)
		Me.CheckBox6.Text = "CheckBox6"
		Me.CheckBox7.Location = New System.Drawing.Point(8, 61)
		Me.CheckBox7.Name = "CheckBox7"
		Me.CheckBox7.Size = New System.Drawing.Size(190, 24)
		Me.CheckBox7.Text = "CheckBox7"
		Me.TextBox1.Location = New System.Drawing.Point(208, 61)
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(190, 24)
		Me.TextBox2.Location = New System.Drawing.Point(408, 61)
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Size = New System.Drawing.Size(190, 24)
		Me.TextBox3.Location = New System.Drawing.Point(608, 61)
		Me.TextBox3.Name = "TextBox3"
		Me.TextBox3.Size = New System.Drawing.Size(190, 24)
		Me.TextBox4.Location = New System.Drawing.Point(8, 89)
		Me.TextBox4.Name = "TextBox4"
		Me.TextBox4.Size = New System.Drawing.Size(190, 24)
		Me.TextBox5.Location = New System.Drawing.Point(208, 89)
		Me.TextBox5.Name = "TextBox5"
		Me.TextBox5.Size = New System.Drawing.Size(190, 24)
		Me.Button1.Location = New System.Drawing.Point(408, 89)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(190, 24)
		Me.Button1.Text = "Button1"
		Me.Button2.Location = New System.Drawing.Point(608, 89)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(190, 24)
		Me.Button2.Text = "Button2"
		Me.Button3.Location = New System.Drawing.Point(8, 117)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(190, 24)
		Me.Button3.Text = "Button3"
		Me.Button4.Location = New System.Drawing.Point(208, 117)
		Me.Button4.Name = "Button4"
		Me.Button4.Size = New System.Drawing.Size(190, 24)
		Me.Button4.Text = "Button4"
		Me.Button5.Location = New System.Drawing.Point(408, 117)
		Me.Button5.Name = "Button5"
		Me.Button5.Size = New System.Drawing.Size(190, 24)
		Me.Button5.Text = "Button5"
		Me.dgv1.Location = New System.Drawing.Point(8, 145)
		Me.dgv1.Name = "dgv1"
		Me.dgv1.Size = New System.Drawing.Size(796, 150)
		Me.dgv1.Columns.Add("Column1", "1")
		Me.dgv1.Columns.Add("Column2", "2")
		Me.dgv1.Columns.Add("Column3", "3")
		Me.dgv1.Columns.Add("Column4", "4")
		Me.dgv1.Columns.Add("Column5", "5")
		Me.dgv1.Columns.Add("Column6", "6")
		Me.PB1.Location = New System.Drawing.Point(8, 301)
		Me.PB1.Name = "PB1"
		Me.PB1.Size = New System.Drawing.Size(796, 20)
		Me.PB1.Visible = False
		CType(Me.PB1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton45, Me.ToolStripButton48, Me.ToolStripButton49, Me.ToolStripButton411, Me.ToolStripButton471, Me.ToolStripButton501, Me.ToolStripButton4111})
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(816, 327)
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
		If Fund.ReportTextBox.Text <> "exit" Then
			e.Cancel = True
			Fund.Enabled = True
			Fund.Activate()
		End If
	End Sub

	Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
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

	Private Sub ToolStripButton6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
		Me.Enabled = False
		sh_kot.Show()
	End Sub

	Private Sub ToolStripButton7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
		Me.Enabled = False
		plan_skv.Show()
	End Sub

	Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick, Timer3.Tick
		CType(sender, System.Windows.Forms.Timer).Enabled = False
	End Sub
End Class
