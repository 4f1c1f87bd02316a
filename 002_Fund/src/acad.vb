' Форма acad: Вывод в AutoCAD (файла формы в проекте не было; элементы - те, что использует код программы).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class acad
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Runs InitializeComponent, which registers each indexed control in its VB6 array through
	''' SetIndex, so Combo1(n), Label1(n) and Text2(n) resolve only after construction.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Only indices 0, 1, 2, 3 and 6 are registered in this array; no control is given index 4 or
	''' 5.
	''' </summary>
	Public WithEvents Combo1 As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Public WithEvents _Combo1_0 As System.Windows.Forms.ComboBox
	Public WithEvents _Combo1_1 As System.Windows.Forms.ComboBox
	Public WithEvents _Combo1_2 As System.Windows.Forms.ComboBox
	Public WithEvents _Combo1_3 As System.Windows.Forms.ComboBox
	Public WithEvents _Combo1_6 As System.Windows.Forms.ComboBox
	''' <summary>
	''' Indices 0 to 5 run left to right and wrap into the next row; each starts with empty text and
	''' a single border.
	''' </summary>
	Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents _Label1_5 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	''' <summary>
	''' Indices 0 to 14 are contiguous; _Text2_0 sits in the third row beside Text4, and the rest
	''' follow in rows of four.
	''' </summary>
	Public WithEvents Text2 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents _Text2_0 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_1 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_2 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_3 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_4 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_5 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_6 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_7 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_8 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_9 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_10 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_11 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_12 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_13 As System.Windows.Forms.TextBox
	Public WithEvents _Text2_14 As System.Windows.Forms.TextBox
	''' <summary>
	''' Check1 to Check6, Combo3, Button1 and Button2 are all created hidden; those placed at y 232
	''' and 260 lie outside the 232-pixel client height.
	''' </summary>
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents Check4 As System.Windows.Forms.CheckBox
	Public WithEvents Check5 As System.Windows.Forms.CheckBox
	Public WithEvents Check6 As System.Windows.Forms.CheckBox
	Public WithEvents Combo3 As System.Windows.Forms.ComboBox
	Public WithEvents Button1 As System.Windows.Forms.Button
	Public WithEvents Button2 As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.Text2 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.Combo1 = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(components)
		Me._Combo1_0 = New System.Windows.Forms.ComboBox()
		Me._Combo1_1 = New System.Windows.Forms.ComboBox()
		Me._Combo1_2 = New System.Windows.Forms.ComboBox()
		Me._Combo1_3 = New System.Windows.Forms.ComboBox()
		Me._Combo1_6 = New System.Windows.Forms.ComboBox()
		Me._Label1_0 = New System.Windows.Forms.Label()
		Me._Label1_1 = New System.Windows.Forms.Label()
		Me._Label1_2 = New System.Windows.Forms.Label()
		Me._Label1_3 = New System.Windows.Forms.Label()
		Me._Label1_4 = New System.Windows.Forms.Label()
		Me._Label1_5 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Text4 = New System.Windows.Forms.TextBox()
		Me._Text2_0 = New System.Windows.Forms.TextBox()
		Me._Text2_1 = New System.Windows.Forms.TextBox()
		Me._Text2_2 = New System.Windows.Forms.TextBox()
		Me._Text2_3 = New System.Windows.Forms.TextBox()
		Me._Text2_4 = New System.Windows.Forms.TextBox()
		Me._Text2_5 = New System.Windows.Forms.TextBox()
		Me._Text2_6 = New System.Windows.Forms.TextBox()
		Me._Text2_7 = New System.Windows.Forms.TextBox()
		Me._Text2_8 = New System.Windows.Forms.TextBox()
		Me._Text2_9 = New System.Windows.Forms.TextBox()
		Me._Text2_10 = New System.Windows.Forms.TextBox()
		Me._Text2_11 = New System.Windows.Forms.TextBox()
		Me._Text2_12 = New System.Windows.Forms.TextBox()
		Me._Text2_13 = New System.Windows.Forms.TextBox()
		Me._Text2_14 = New System.Windows.Forms.TextBox()
		Me.Check1 = New System.Windows.Forms.CheckBox()
		Me.Check2 = New System.Windows.Forms.CheckBox()
		Me.Check3 = New System.Windows.Forms.CheckBox()
		Me.Check4 = New System.Windows.Forms.CheckBox()
		Me.Check5 = New System.Windows.Forms.CheckBox()
		Me.Check6 = New System.Windows.Forms.CheckBox()
		Me.Combo3 = New System.Windows.Forms.ComboBox()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.Button2 = New System.Windows.Forms.Button()
		CType(Me.Combo1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me._Combo1_0.Location = New System.Drawing.Point(8, 8)
		Me._Combo1_0.Name = "_Combo1_0"
		Me._Combo1_0.Size = New System.Drawing.Size(190, 24)
		Me._Combo1_0.Text = ""
		Me.Combo1.SetIndex(Me._Combo1_0, CType(0, Short))
		Me._Combo1_1.Location = New System.Drawing.Point(208, 8)
		Me._Combo1_1.Name = "_Combo1_1"
		Me._Combo1_1.Size = New System.Drawing.Size(190, 24)
		Me._Combo1_1.Text = ""
		Me.Combo1.SetIndex(Me._Combo1_1, CType(1, Short))
		Me._Combo1_2.Location = New System.Drawing.Point(408, 8)
		Me._Combo1_2.Name = "_Combo1_2"
		Me._Combo1_2.Size = New System.Drawing.Size(190, 24)
		Me._Combo1_2.Text = ""
		Me.Combo1.SetIndex(Me._Combo1_2, CType(2, Short))
		Me._Combo1_3.Location = New System.Drawing.Point(608, 8)
		Me._Combo1_3.Name = "_Combo1_3"
		Me._Combo1_3.Size = New System.Drawing.Size(190, 24)
		Me._Combo1_3.Text = ""
		Me.Combo1.SetIndex(Me._Combo1_3, CType(3, Short))
		Me._Combo1_6.Location = New System.Drawing.Point(8, 36)
		Me._Combo1_6.Name = "_Combo1_6"
		Me._Combo1_6.Size = New System.Drawing.Size(190, 24)
		Me._Combo1_6.Text = ""
		Me.Combo1.SetIndex(Me._Combo1_6, CType(6, Short))
		Me._Label1_0.Location = New System.Drawing.Point(208, 36)
		Me._Label1_0.Name = "_Label1_0"
		Me._Label1_0.Size = New System.Drawing.Size(190, 24)
		Me._Label1_0.Text = ""
		Me._Label1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
		Me._Label1_1.Location = New System.Drawing.Point(408, 36)
		Me._Label1_1.Name = "_Label1_1"
		Me._Label1_1.Size = New System.Drawing.Size(190, 24)
		Me._Label1_1.Text = ""
		Me._Label1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
		Me._Label1_2.Location = New System.Drawing.Point(608, 36)
		Me._Label1_2.Name = "_Label1_2"
		Me._Label1_2.Size = New System.Drawing.Size(190, 24)
		Me._Label1_2.Text = ""
		Me._Label1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
		Me._Label1_3.Location = New System.Drawing.Point(8, 64)
		Me._Label1_3.Name = "_Label1_3"
		Me._Label1_3.Size = New System.Drawing.Size(190, 24)
		Me._Label1_3.Text = ""
		Me._Label1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
		Me._Label1_4.Location = New System.Drawing.Point(208, 64)
		Me._Label1_4.Name = "_Label1_4"
		Me._Label1_4.Size = New System.Drawing.Size(190, 24)
		Me._Label1_4.Text = ""
		Me._Label1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label1.SetIndex(Me._Label1_4, CType(4, Short))
		Me._Label1_5.Location = New System.Drawing.Point(408, 64)
		Me._Label1_5.Name = "_Label1_5"
		Me._Label1_5.Size = New System.Drawing.Size(190, 24)
		Me._Label1_5.Text = ""
		Me._Label1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label1.SetIndex(Me._Label1_5, CType(5, Short))
		Me.Label2.Location = New System.Drawing.Point(608, 67)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(90, 20)
		Me.Label2.Text = "Высота текста"
		Me.Text1.Location = New System.Drawing.Point(700, 64)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(98, 24)
		Me.Label3.Location = New System.Drawing.Point(8, 95)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(90, 20)
		Me.Label3.Text = "Штриховка"
		Me.Text4.Location = New System.Drawing.Point(100, 92)
		Me.Text4.Name = "Text4"
		Me.Text4.Size = New System.Drawing.Size(98, 24)
		Me._Text2_0.Location = New System.Drawing.Point(608, 92)
		Me._Text2_0.Name = "_Text2_0"
		Me._Text2_0.Size = New System.Drawing.Size(190, 24)
		Me._Text2_0.Text = ""
		Me.Text2.SetIndex(Me._Text2_0, CType(0, Short))
		Me._Text2_1.Location = New System.Drawing.Point(8, 120)
		Me._Text2_1.Name = "_Text2_1"
		Me._Text2_1.Size = New System.Drawing.Size(190, 24)
		Me._Text2_1.Text = ""
		Me.Text2.SetIndex(Me._Text2_1, CType(1, Short))
		Me._Text2_2.Location = New System.Drawing.Point(208, 120)
		Me._Text2_2.Name = "_Text2_2"
		Me._Text2_2.Size = New System.Drawing.Size(190, 24)
		Me._Text2_2.Text = ""
		Me.Text2.SetIndex(Me._Text2_2, CType(2, Short))
		Me._Text2_3.Location = New System.Drawing.Point(408, 120)
		Me._Text2_3.Name = "_Text2_3"
		Me._Text2_3.Size = New System.Drawing.Size(190, 24)
		Me._Text2_3.Text = ""
		Me.Text2.SetIndex(Me._Text2_3, CType(3, Short))
		Me._Text2_4.Location = New System.Drawing.Point(608, 120)
		Me._Text2_4.Name = "_Text2_4"
		Me._Text2_4.Size = New System.Drawing.Size(190, 24)
		Me._Text2_4.Text = ""
		Me.Text2.SetIndex(Me._Text2_4, CType(4, Short))
		Me._Text2_5.Location = New System.Drawing.Point(8, 148)
		Me._Text2_5.Name = "_Text2_5"
		Me._Text2_5.Size = New System.Drawing.Size(190, 24)
		Me._Text2_5.Text = ""
		Me.Text2.SetIndex(Me._Text2_5, CType(5, Short))
		Me._Text2_6.Location = New System.Drawing.Point(208, 148)
		Me._Text2_6.Name = "_Text2_6"
		Me._Text2_6.Size = New System.Drawing.Size(190, 24)
		Me._Text2_6.Text = ""
		Me.Text2.SetIndex(Me._Text2_6, CType(6, Short))
		Me._Text2_7.Location = New System.Drawing.Point(408, 148)
		Me._Text2_7.Name = "_Text2_7"
		Me._Text2_7.Size = New System.Drawing.Size(190, 24)
		Me._Text2_7.Text = ""
		Me.Text2.SetIndex(Me._Text2_7, CType(7, Short))
		Me._Text2_8.Location = New System.Drawing.Point(608, 148)
		Me._Text2_8.Name = "_Text2_8"
		Me._Text2_8.Size = New System.Drawing.Size(190, 24)
		Me._Text2_8.Text = ""
		Me.Text2.SetIndex(Me._Text2_8, CType(8, Short))
		Me._Text2_9.Location = New System.Drawing.Point(8, 176)
		Me._Text2_9.Name = "_Text2_9"
		Me._Text2_9.Size = New System.Drawing.Size(190, 24)
		Me._Text2_9.Text = ""
		Me.Text2.SetIndex(Me._Text2_9, CType(9, Short))
		Me._Text2_10.Location = New System.Drawing.Point(208, 176)
		Me._Text2_10.Name = "_Text2_10"
		Me._Text2_10.Size = New System.Drawing.Size(190, 24)
		Me._Text2_10.Text = ""
		Me.Text2.SetIndex(Me._Text2_10, CType(10, Short))
		Me._Text2_11.Location = New System.Drawing.Point(408, 176)
		Me._Text2_11.Name = "_Text2_11"
		Me._Text2_11.Size = New System.Drawing.Size(190, 24)
		Me._Text2_11.Text = ""
		Me.Text2.SetIndex(Me._Text2_11, CType(11, Short))
		Me._Text2_12.Location = New System.Drawing.Point(608, 176)
		Me._Text2_12.Name = "_Text2_12"
		Me._Text2_12.Size = New System.Drawing.Size(190, 24)
		Me._Text2_12.Text = ""
		Me.Text2.SetIndex(Me._Text2_12, CType(12, Short))
		Me._Text2_13.Location = New System.Drawing.Point(8, 204)
		Me._Text2_13.Name = "_Text2_13"
		Me._Text2_13.Size = New System.Drawing.Size(190, 24)
		Me._Text2_13.Text = ""
		Me.Text2.SetIndex(Me._Text2_13, CType(13, Short))
		Me._Text2_14.Location = New System.Drawing.Point(208, 204)
		Me._Text2_14.Name = "_Text2_14"
		Me._Text2_14.Size = New System.Drawing.Size(190, 24)
		Me._Text2_14.Text = ""
		Me.Text2.SetIndex(Me._Text2_14, CType(14, Short))
		Me.Check1.Location = New System.Drawing.Point(408, 204)
		Me.Check1.Name = "Check1"
		Me.Check1.Visible = False
		Me.Check1.Size = New System.Drawing.Size(190, 24)
		Me.Check1.Text = "Check1"
		Me.Check2.Location = New System.Drawing.Point(608, 204)
		Me.Check2.Name = "Check2"
		Me.Check2.Visible = False
		Me.Check2.Size = New System.Drawing.Size(190, 24)
		Me.Check2.Text = "Check2"
		Me.Check3.Location = New System.Drawing.Point(8, 232)
		Me.Check3.Name = "Check3"
		Me.Check3.Visible = False
		Me.Check3.Size = New System.Drawing.Size(190, 24)
		Me.Check3.Text = "Check3"
		Me.Check4.Location = New System.Drawing.Point(208, 232)
		Me.Check4.Name = "Check4"
		Me.Check4.Visible = False
		Me.Check4.Size = New System.Drawing.Size(190, 24)
		Me.Check4.Text = "Check4"
		Me.Check5.Location = New System.Drawing.Point(408, 232)
		Me.Check5.Name = "Check5"
		Me.Check5.Visible = False
		Me.Check5.Size = New System.Drawing.Size(190, 24)
		Me.Check5.Text = "Check5"
		Me.Check6.Location = New System.Drawing.Point(608, 232)
		Me.Check6.Name = "Check6"
		Me.Check6.Visible = False
		Me.Check6.Size = New System.Drawing.Size(190, 24)
		Me.Check6.Text = "Check6"
		Me.Combo3.Location = New System.Drawing.Point(8, 260)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.Visible = False
		Me.Combo3.Size = New System.Drawing.Size(190, 24)
		Me.Button1.Location = New System.Drawing.Point(208, 260)
		Me.Button1.Name = "Button1"
		Me.Button1.Visible = False
		Me.Button1.Size = New System.Drawing.Size(190, 24)
		Me.Button1.Text = "Button1"
		Me.Button2.Location = New System.Drawing.Point(408, 260)
		Me.Button2.Name = "Button2"
		Me.Button2.Visible = False
		Me.Button2.Size = New System.Drawing.Size(190, 24)
		Me.Button2.Text = "Button2"
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(816, 232)
		Me.Controls.Add(Me._Combo1_0)
		Me.Controls.Add(Me._Combo1_1)
		Me.Controls.Add(Me._Combo1_2)
		Me.Controls.Add(Me._Combo1_3)
		Me.Controls.Add(Me._Combo1_6)
		Me.Controls.Add(Me._Label1_0)
		Me.Controls.Add(Me._Label1_1)
		Me.Controls.Add(Me._Label1_2)
		Me.Controls.Add(Me._Label1_3)
		Me.Controls.Add(Me._Label1_4)
		Me.Controls.Add(Me._Label1_5)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Text4)
		Me.Controls.Add(Me._Text2_0)
		Me.Controls.Add(Me._Text2_1)
		Me.Controls.Add(Me._Text2_2)
		Me.Controls.Add(Me._Text2_3)
		Me.Controls.Add(Me._Text2_4)
		Me.Controls.Add(Me._Text2_5)
		Me.Controls.Add(Me._Text2_6)
		Me.Controls.Add(Me._Text2_7)
		Me.Controls.Add(Me._Text2_8)
		Me.Controls.Add(Me._Text2_9)
		Me.Controls.Add(Me._Text2_10)
		Me.Controls.Add(Me._Text2_11)
		Me.Controls.Add(Me._Text2_12)
		Me.Controls.Add(Me._Text2_13)
		Me.Controls.Add(Me._Text2_14)
		Me.Controls.Add(Me.Check1)
		Me.Controls.Add(Me.Check2)
		Me.Controls.Add(Me.Check3)
		Me.Controls.Add(Me.Check4)
		Me.Controls.Add(Me.Check5)
		Me.Controls.Add(Me.Check6)
		Me.Controls.Add(Me.Combo3)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.Button2)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "acad"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Вывод в AutoCAD"
		CType(Me.Combo1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region

	''' <summary>
	''' The window is hidden first in every case, so even on exit it disappears before the close
	''' goes through.
	''' </summary>
	Private Sub acad_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Закрытие только скрывает окно (кроме выхода из программы) и возвращает окно, из которого оно открыто.
		Me.Visible = False
		' The close proceeds only when ReportTextBox holds exactly "exit"; any other text cancels
		' it and keeps this instance and its entered values for the next opening.
		If Fund.ReportTextBox.Text <> "exit" Then
			e.Cancel = True
			' Control returns to aut here, whereas armir and fact_m return to Fund.
			aut.Enabled = True
			aut.Activate()
		End If
	End Sub
End Class
