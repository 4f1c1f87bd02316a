' Форма armir: Параметры армирования (файла формы в проекте не было; элементы - те, что использует код программы).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class armir
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' ComboBox2 and TextBox6 are the only visible controls, in the top row; Button4 beside them is
	''' created hidden.
	''' </summary>
	Public WithEvents ComboBox2 As System.Windows.Forms.ComboBox
	Public WithEvents TextBox6 As System.Windows.Forms.TextBox
	Public WithEvents Button4 As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ComboBox2 = New System.Windows.Forms.ComboBox()
		Me.TextBox6 = New System.Windows.Forms.TextBox()
		Me.Button4 = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		Me.ComboBox2.Location = New System.Drawing.Point(8, 8)
		Me.ComboBox2.Name = "ComboBox2"
		Me.ComboBox2.Size = New System.Drawing.Size(190, 24)
		Me.TextBox6.Location = New System.Drawing.Point(208, 8)
		Me.TextBox6.Name = "TextBox6"
		Me.TextBox6.Size = New System.Drawing.Size(190, 24)
		Me.Button4.Location = New System.Drawing.Point(408, 8)
		Me.Button4.Name = "Button4"
		Me.Button4.Visible = False
		Me.Button4.Size = New System.Drawing.Size(190, 24)
		Me.Button4.Text = "Button4"
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(816, 120)
		Me.Controls.Add(Me.ComboBox2)
		Me.Controls.Add(Me.TextBox6)
		Me.Controls.Add(Me.Button4)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "armir"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Параметры армирования"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region

	''' <summary>
	''' Closing works as in acad: hide, then cancel unless ReportTextBox holds "exit", but Fund is
	''' re-enabled and activated instead of aut.
	''' </summary>
	Private Sub armir_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Закрытие только скрывает окно (кроме выхода из программы) и возвращает окно, из которого оно открыто.
		Me.Visible = False
		If Fund.ReportTextBox.Text <> "exit" Then
			e.Cancel = True
			Fund.Enabled = True
			Fund.Activate()
		End If
	End Sub
End Class
