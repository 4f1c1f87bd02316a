' Форма sh_kot: Котлован (файла формы в проекте не было; элементы - те, что использует код программы).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class sh_kot
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' dg1, TextBox2, both radio buttons and Button3 all start hidden; dg1 gets eight columns
	''' captioned 1 to 8.
	''' </summary>
	Public WithEvents dg1 As System.Windows.Forms.DataGridView
	Public WithEvents TextBox2 As System.Windows.Forms.TextBox
	Public WithEvents RadioButton1 As System.Windows.Forms.RadioButton
	Public WithEvents RadioButton2 As System.Windows.Forms.RadioButton
	Public WithEvents Button3 As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.dg1 = New System.Windows.Forms.DataGridView()
		Me.TextBox2 = New System.Windows.Forms.TextBox()
		Me.RadioButton1 = New System.Windows.Forms.RadioButton()
		Me.RadioButton2 = New System.Windows.Forms.RadioButton()
		Me.Button3 = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		Me.dg1.Location = New System.Drawing.Point(8, 8)
		Me.dg1.Name = "dg1"
		Me.dg1.Visible = False
		Me.dg1.Size = New System.Drawing.Size(796, 150)
		Me.dg1.Columns.Add("Column1", "1")
		Me.dg1.Columns.Add("Column2", "2")
		Me.dg1.Columns.Add("Column3", "3")
		Me.dg1.Columns.Add("Column4", "4")
		Me.dg1.Columns.Add("Column5", "5")
		Me.dg1.Columns.Add("Column6", "6")
		Me.dg1.Columns.Add("Column7", "7")
		Me.dg1.Columns.Add("Column8", "8")
		Me.TextBox2.Location = New System.Drawing.Point(8, 164)
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Visible = False
		Me.TextBox2.Size = New System.Drawing.Size(190, 24)
		Me.RadioButton1.Location = New System.Drawing.Point(208, 164)
		Me.RadioButton1.Name = "RadioButton1"
		Me.RadioButton1.Visible = False
		Me.RadioButton1.Size = New System.Drawing.Size(190, 24)
		Me.RadioButton1.Text = "RadioButton1"
		Me.RadioButton2.Location = New System.Drawing.Point(408, 164)
		Me.RadioButton2.Name = "RadioButton2"
		Me.RadioButton2.Visible = False
		Me.RadioButton2.Size = New System.Drawing.Size(190, 24)
		Me.RadioButton2.Text = "RadioButton2"
		Me.Button3.Location = New System.Drawing.Point(608, 164)
		Me.Button3.Name = "Button3"
		Me.Button3.Visible = False
		Me.Button3.Size = New System.Drawing.Size(190, 24)
		Me.Button3.Text = "Button3"
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(816, 192)
		Me.Controls.Add(Me.dg1)
		Me.Controls.Add(Me.TextBox2)
		Me.Controls.Add(Me.RadioButton1)
		Me.Controls.Add(Me.RadioButton2)
		Me.Controls.Add(Me.Button3)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "sh_kot"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Котлован"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region

	''' <summary>
	''' Unlike the Fund-returning forms, this one gives control back to PlanForm, though the "exit"
	''' test still reads Fund.ReportTextBox; cancelling keeps the instance for reuse.
	''' </summary>
	Private Sub sh_kot_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Закрытие только скрывает окно (кроме выхода из программы) и возвращает окно, из которого оно открыто.
		Me.Visible = False
		If Fund.ReportTextBox.Text <> "exit" Then
			e.Cancel = True
			PlanForm.Enabled = True
			PlanForm.Activate()
		End If
	End Sub
End Class
