' Форма word_form: Полный отчет в WORD (файла формы в проекте не было; элементы - те, что использует код программы).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class word_form
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' TextBox1 to TextBox16 form a four-by-four block, each 190 by 24, at x = 8, 208, 408, 608 and
	''' y = 8, 36, 64, 92; Label8, Label9 and Button1 share the next row at y = 120, and ListBox1
	''' spans the width below them.
	''' </summary>
	Public WithEvents TextBox1 As System.Windows.Forms.TextBox
	Public WithEvents TextBox2 As System.Windows.Forms.TextBox
	Public WithEvents TextBox3 As System.Windows.Forms.TextBox
	Public WithEvents TextBox4 As System.Windows.Forms.TextBox
	Public WithEvents TextBox5 As System.Windows.Forms.TextBox
	Public WithEvents TextBox6 As System.Windows.Forms.TextBox
	Public WithEvents TextBox7 As System.Windows.Forms.TextBox
	Public WithEvents TextBox8 As System.Windows.Forms.TextBox
	Public WithEvents TextBox9 As System.Windows.Forms.TextBox
	Public WithEvents TextBox10 As System.Windows.Forms.TextBox
	Public WithEvents TextBox11 As System.Windows.Forms.TextBox
	Public WithEvents TextBox12 As System.Windows.Forms.TextBox
	Public WithEvents TextBox13 As System.Windows.Forms.TextBox
	Public WithEvents TextBox14 As System.Windows.Forms.TextBox
	Public WithEvents TextBox15 As System.Windows.Forms.TextBox
	Public WithEvents TextBox16 As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents ListBox1 As System.Windows.Forms.ListBox
	Public WithEvents Button1 As System.Windows.Forms.Button
	''' <summary>
	''' Created with the components container and never added to Controls, because an ImageList is a
	''' component, not a control.
	''' </summary>
	Public ImageList1 As System.Windows.Forms.ImageList
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.TextBox1 = New System.Windows.Forms.TextBox()
		Me.TextBox2 = New System.Windows.Forms.TextBox()
		Me.TextBox3 = New System.Windows.Forms.TextBox()
		Me.TextBox4 = New System.Windows.Forms.TextBox()
		Me.TextBox5 = New System.Windows.Forms.TextBox()
		Me.TextBox6 = New System.Windows.Forms.TextBox()
		Me.TextBox7 = New System.Windows.Forms.TextBox()
		Me.TextBox8 = New System.Windows.Forms.TextBox()
		Me.TextBox9 = New System.Windows.Forms.TextBox()
		Me.TextBox10 = New System.Windows.Forms.TextBox()
		Me.TextBox11 = New System.Windows.Forms.TextBox()
		Me.TextBox12 = New System.Windows.Forms.TextBox()
		Me.TextBox13 = New System.Windows.Forms.TextBox()
		Me.TextBox14 = New System.Windows.Forms.TextBox()
		Me.TextBox15 = New System.Windows.Forms.TextBox()
		Me.TextBox16 = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.ListBox1 = New System.Windows.Forms.ListBox()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.SuspendLayout()
		Me.TextBox1.Location = New System.Drawing.Point(8, 8)
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(190, 24)
		Me.TextBox2.Location = New System.Drawing.Point(208, 8)
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Size = New System.Drawing.Size(190, 24)
		Me.TextBox3.Location = New System.Drawing.Point(408, 8)
		Me.TextBox3.Name = "TextBox3"
		Me.TextBox3.Size = New System.Drawing.Size(190, 24)
		Me.TextBox4.Location = New System.Drawing.Point(608, 8)
		Me.TextBox4.Name = "TextBox4"
		Me.TextBox4.Size = New System.Drawing.Size(190, 24)
		Me.TextBox5.Location = New System.Drawing.Point(8, 36)
		Me.TextBox5.Name = "TextBox5"
		Me.TextBox5.Size = New System.Drawing.Size(190, 24)
		Me.TextBox6.Location = New System.Drawing.Point(208, 36)
		Me.TextBox6.Name = "TextBox6"
		Me.TextBox6.Size = New System.Drawing.Size(190, 24)
		Me.TextBox7.Location = New System.Drawing.Point(408, 36)
		Me.TextBox7.Name = "TextBox7"
		Me.TextBox7.Size = New System.Drawing.Size(190, 24)
		Me.TextBox8.Location = New System.Drawing.Point(608, 36)
		Me.TextBox8.Name = "TextBox8"
		Me.TextBox8.Size = New System.Drawing.Size(190, 24)
		Me.TextBox9.Location = New System.Drawing.Point(8, 64)
		Me.TextBox9.Name = "TextBox9"
		Me.TextBox9.Size = New System.Drawing.Size(190, 24)
		Me.TextBox10.Location = New System.Drawing.Point(208, 64)
		Me.TextBox10.Name = "TextBox10"
		Me.TextBox10.Size = New System.Drawing.Size(190, 24)
		Me.TextBox11.Location = New System.Drawing.Point(408, 64)
		Me.TextBox11.Name = "TextBox11"
		Me.TextBox11.Size = New System.Drawing.Size(190, 24)
		Me.TextBox12.Location = New System.Drawing.Point(608, 64)
		Me.TextBox12.Name = "TextBox12"
		Me.TextBox12.Size = New System.Drawing.Size(190, 24)
		Me.TextBox13.Location = New System.Drawing.Point(8, 92)
		Me.TextBox13.Name = "TextBox13"
		Me.TextBox13.Size = New System.Drawing.Size(190, 24)
		Me.TextBox14.Location = New System.Drawing.Point(208, 92)
		Me.TextBox14.Name = "TextBox14"
		Me.TextBox14.Size = New System.Drawing.Size(190, 24)
		Me.TextBox15.Location = New System.Drawing.Point(408, 92)
		Me.TextBox15.Name = "TextBox15"
		Me.TextBox15.Size = New System.Drawing.Size(190, 24)
		Me.TextBox16.Location = New System.Drawing.Point(608, 92)
		Me.TextBox16.Name = "TextBox16"
		Me.TextBox16.Size = New System.Drawing.Size(190, 24)
		Me.Label8.Location = New System.Drawing.Point(8, 120)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(190, 24)
		Me.Label8.Text = ""
		Me.Label9.Location = New System.Drawing.Point(208, 120)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(190, 24)
		Me.Label9.Text = ""
		Me.ListBox1.Location = New System.Drawing.Point(8, 148)
		Me.ListBox1.Name = "ListBox1"
		Me.ListBox1.Size = New System.Drawing.Size(796, 80)
		Me.Button1.Location = New System.Drawing.Point(608, 120)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(190, 24)
		Me.Button1.Text = "Сформировать отчет"
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(816, 234)
		Me.Controls.Add(Me.TextBox1)
		Me.Controls.Add(Me.TextBox2)
		Me.Controls.Add(Me.TextBox3)
		Me.Controls.Add(Me.TextBox4)
		Me.Controls.Add(Me.TextBox5)
		Me.Controls.Add(Me.TextBox6)
		Me.Controls.Add(Me.TextBox7)
		Me.Controls.Add(Me.TextBox8)
		Me.Controls.Add(Me.TextBox9)
		Me.Controls.Add(Me.TextBox10)
		Me.Controls.Add(Me.TextBox11)
		Me.Controls.Add(Me.TextBox12)
		Me.Controls.Add(Me.TextBox13)
		Me.Controls.Add(Me.TextBox14)
		Me.Controls.Add(Me.TextBox15)
		Me.Controls.Add(Me.TextBox16)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.ListBox1)
		Me.Controls.Add(Me.Button1)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "word_form"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Полный отчет в WORD"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region

	' "Сформировать отчет": Fund выводит отчет всех марок для WORD (wr_p = 26, Timer19).
	Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
		' The handler only sets wr_p and starts Fund's Timer19; a Windows Forms timer ticks later
		' on the UI thread, so whatever that tick does runs after this handler has returned, not
		' inside it.
		wr_p = 26
		Fund.Timer19.Enabled = True
	End Sub

	Private Sub word_form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Закрытие только скрывает окно (кроме выхода из программы) и возвращает окно, из которого оно открыто.
		Me.Visible = False
		If Fund.ReportTextBox.Text <> "exit" Then
			' Cancelling keeps this same form instance, with whatever is typed in its boxes, for
			' the next time it is shown; Fund is enabled and brought to the front in its place.
			e.Cancel = True
			Fund.Enabled = True
			Fund.Activate()
		End If
	End Sub
End Class
