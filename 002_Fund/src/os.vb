' Форма os: Осадка (файла формы в проекте не было; элементы - те, что использует код программы).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class os
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Frame2 and Frame3 are hidden and empty. Only Frame5 is visible, and only Frame5 has child
	''' controls.
	''' </summary>
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	''' <summary>
	''' Only Check1, Check2, Check7 and Check11 are visible. The other check boxes exist hidden, so
	''' their Checked state can still be set and read.
	''' </summary>
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents Check4 As System.Windows.Forms.CheckBox
	Public WithEvents Check5 As System.Windows.Forms.CheckBox
	Public WithEvents Check6 As System.Windows.Forms.CheckBox
	Public WithEvents Check7 As System.Windows.Forms.CheckBox
	Public WithEvents Check8 As System.Windows.Forms.CheckBox
	Public WithEvents Check9 As System.Windows.Forms.CheckBox
	Public WithEvents Check10 As System.Windows.Forms.CheckBox
	Public WithEvents Check11 As System.Windows.Forms.CheckBox
	Public WithEvents Check12 As System.Windows.Forms.CheckBox
	Public WithEvents CheckBox10 As System.Windows.Forms.CheckBox
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Option3 As System.Windows.Forms.RadioButton
	''' <summary>
	''' Option4 is the only visible radio button placed directly on the form. It shares that
	''' container with the hidden Option1 to Option3, Option6 and Option5 indices 1 and 2, so
	''' checking it clears whichever of them was checked.
	''' </summary>
	Public WithEvents Option4 As System.Windows.Forms.RadioButton
	Public WithEvents Option6 As System.Windows.Forms.RadioButton
	''' <summary>
	''' Option5 maps three radio buttons to indices 0 to 2. Index 0 sits inside Frame5 and is the
	''' only one visible. Indices 1 and 2 sit hidden on the form, so they never share an exclusive
	''' selection with index 0.
	''' </summary>
	Public WithEvents Option5 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents _Option5_0 As System.Windows.Forms.RadioButton
	Public WithEvents _Option5_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Option5_2 As System.Windows.Forms.RadioButton
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Text5 As System.Windows.Forms.TextBox
	''' <summary>
	''' Text6 maps _Text6_0 to _Text6_2 to indices 0 to 2. All three are hidden.
	''' </summary>
	Public WithEvents Text6 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents _Text6_0 As System.Windows.Forms.TextBox
	Public WithEvents _Text6_1 As System.Windows.Forms.TextBox
	Public WithEvents _Text6_2 As System.Windows.Forms.TextBox
	Public WithEvents TextBox9 As System.Windows.Forms.TextBox
	Public WithEvents Command10 As System.Windows.Forms.Button
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	''' <summary>
	''' ms1 (8 columns) and MS2 (6 columns) are hidden grids. They start at y=288, below the 406x180
	''' client area, so they hold data without ever being shown.
	''' </summary>
	Public WithEvents ms1 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents MS2 As AxMSFlexGridLib.AxMSFlexGrid
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.Text6 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.Option5 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.Frame5 = New System.Windows.Forms.GroupBox()
		Me.Check1 = New System.Windows.Forms.CheckBox()
		Me.Check2 = New System.Windows.Forms.CheckBox()
		Me.Check3 = New System.Windows.Forms.CheckBox()
		Me.Check4 = New System.Windows.Forms.CheckBox()
		Me.Check5 = New System.Windows.Forms.CheckBox()
		Me.Check6 = New System.Windows.Forms.CheckBox()
		Me.Check7 = New System.Windows.Forms.CheckBox()
		Me.Check8 = New System.Windows.Forms.CheckBox()
		Me.Check9 = New System.Windows.Forms.CheckBox()
		Me.Check10 = New System.Windows.Forms.CheckBox()
		Me.Check11 = New System.Windows.Forms.CheckBox()
		Me.Check12 = New System.Windows.Forms.CheckBox()
		Me.CheckBox10 = New System.Windows.Forms.CheckBox()
		Me.Option1 = New System.Windows.Forms.RadioButton()
		Me.Option2 = New System.Windows.Forms.RadioButton()
		Me.Option3 = New System.Windows.Forms.RadioButton()
		Me.Option4 = New System.Windows.Forms.RadioButton()
		Me.Option6 = New System.Windows.Forms.RadioButton()
		Me._Option5_0 = New System.Windows.Forms.RadioButton()
		Me._Option5_1 = New System.Windows.Forms.RadioButton()
		Me._Option5_2 = New System.Windows.Forms.RadioButton()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.Text2 = New System.Windows.Forms.TextBox()
		Me.Text3 = New System.Windows.Forms.TextBox()
		Me.Text4 = New System.Windows.Forms.TextBox()
		Me.Text5 = New System.Windows.Forms.TextBox()
		Me._Text6_0 = New System.Windows.Forms.TextBox()
		Me._Text6_1 = New System.Windows.Forms.TextBox()
		Me._Text6_2 = New System.Windows.Forms.TextBox()
		Me.TextBox9 = New System.Windows.Forms.TextBox()
		Me.Command10 = New System.Windows.Forms.Button()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.ms1 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.ms1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MS2 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.MS2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text6, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.Frame2.Location = New System.Drawing.Point(8, 8)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Visible = False
		Me.Frame2.Size = New System.Drawing.Size(190, 24)
		Me.Frame2.Text = "Frame2"
		Me.Frame3.Location = New System.Drawing.Point(208, 8)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Visible = False
		Me.Frame3.Size = New System.Drawing.Size(190, 24)
		Me.Frame3.Text = "Frame3"
		Me.Frame5.Location = New System.Drawing.Point(8, 128)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.Size = New System.Drawing.Size(390, 44)
		Me.Frame5.Text = "Радиус влияния"
		Me.Check1.Location = New System.Drawing.Point(8, 32)
		Me.Check1.Name = "Check1"
		Me.Check1.Size = New System.Drawing.Size(390, 24)
		Me.Check1.Text = "Расчет крена"
		Me.Check2.Location = New System.Drawing.Point(8, 8)
		Me.Check2.Name = "Check2"
		Me.Check2.Size = New System.Drawing.Size(390, 24)
		Me.Check2.Text = "Расчет осадки"
		Me.Check3.Location = New System.Drawing.Point(208, 36)
		Me.Check3.Name = "Check3"
		Me.Check3.Visible = False
		Me.Check3.Size = New System.Drawing.Size(190, 24)
		Me.Check3.Text = "Check3"
		Me.Check4.Location = New System.Drawing.Point(408, 36)
		Me.Check4.Name = "Check4"
		Me.Check4.Visible = False
		Me.Check4.Size = New System.Drawing.Size(190, 24)
		Me.Check4.Text = "Check4"
		Me.Check5.Location = New System.Drawing.Point(608, 36)
		Me.Check5.Name = "Check5"
		Me.Check5.Visible = False
		Me.Check5.Size = New System.Drawing.Size(190, 24)
		Me.Check5.Text = "Check5"
		Me.Check6.Location = New System.Drawing.Point(8, 64)
		Me.Check6.Name = "Check6"
		Me.Check6.Visible = False
		Me.Check6.Size = New System.Drawing.Size(190, 24)
		Me.Check6.Text = "Check6"
		Me.Check7.Location = New System.Drawing.Point(8, 80)
		Me.Check7.Name = "Check7"
		Me.Check7.Size = New System.Drawing.Size(390, 24)
		Me.Check7.Text = "Учет разуплотнения грунта при разработке котлована"
		Me.Check8.Location = New System.Drawing.Point(408, 64)
		Me.Check8.Name = "Check8"
		Me.Check8.Visible = False
		Me.Check8.Size = New System.Drawing.Size(190, 24)
		Me.Check8.Text = "Check8"
		Me.Check9.Location = New System.Drawing.Point(608, 64)
		Me.Check9.Name = "Check9"
		Me.Check9.Visible = False
		Me.Check9.Size = New System.Drawing.Size(190, 24)
		Me.Check9.Text = "Check9"
		Me.Check10.Location = New System.Drawing.Point(8, 92)
		Me.Check10.Name = "Check10"
		Me.Check10.Visible = False
		Me.Check10.Size = New System.Drawing.Size(190, 24)
		Me.Check10.Text = "Check10"
		Me.Check11.Location = New System.Drawing.Point(8, 56)
		Me.Check11.Name = "Check11"
		Me.Check11.Size = New System.Drawing.Size(390, 24)
		Me.Check11.Text = "Расчет осадки с учетом влияния соседних фундаментов"
		Me.Check12.Location = New System.Drawing.Point(408, 92)
		Me.Check12.Name = "Check12"
		Me.Check12.Visible = False
		Me.Check12.Size = New System.Drawing.Size(190, 24)
		Me.Check12.Text = "Check12"
		Me.CheckBox10.Location = New System.Drawing.Point(608, 92)
		Me.CheckBox10.Name = "CheckBox10"
		Me.CheckBox10.Visible = False
		Me.CheckBox10.Size = New System.Drawing.Size(190, 24)
		Me.CheckBox10.Text = "CheckBox10"
		Me.Option1.Location = New System.Drawing.Point(8, 120)
		Me.Option1.Name = "Option1"
		Me.Option1.Visible = False
		Me.Option1.Size = New System.Drawing.Size(190, 24)
		Me.Option1.Text = "Option1"
		Me.Option2.Location = New System.Drawing.Point(208, 120)
		Me.Option2.Name = "Option2"
		Me.Option2.Visible = False
		Me.Option2.Size = New System.Drawing.Size(190, 24)
		Me.Option2.Text = "Option2"
		Me.Option3.Location = New System.Drawing.Point(408, 120)
		Me.Option3.Name = "Option3"
		Me.Option3.Visible = False
		Me.Option3.Size = New System.Drawing.Size(190, 24)
		Me.Option3.Text = "Option3"
		Me.Option4.Location = New System.Drawing.Point(8, 104)
		Me.Option4.Name = "Option4"
		Me.Option4.Size = New System.Drawing.Size(390, 24)
		Me.Option4.Text = "Котлован не по СП: без осадки от разуплотнения грунта"
		Me.Option6.Location = New System.Drawing.Point(8, 148)
		Me.Option6.Name = "Option6"
		Me.Option6.Visible = False
		Me.Option6.Size = New System.Drawing.Size(190, 24)
		Me.Option6.Text = "Option6"
		Me._Option5_0.Location = New System.Drawing.Point(8, 14)
		Me._Option5_0.Name = "_Option5_0"
		Me._Option5_0.Size = New System.Drawing.Size(374, 24)
		Me._Option5_0.Text = "Сохранять при изменении привязки фундамента"
		Me.Option5.SetIndex(Me._Option5_0, CType(0, Short))
		Me._Option5_1.Location = New System.Drawing.Point(408, 148)
		Me._Option5_1.Name = "_Option5_1"
		Me._Option5_1.Visible = False
		Me._Option5_1.Size = New System.Drawing.Size(190, 24)
		Me._Option5_1.Text = "_Option5_1"
		Me.Option5.SetIndex(Me._Option5_1, CType(1, Short))
		Me._Option5_2.Location = New System.Drawing.Point(608, 148)
		Me._Option5_2.Name = "_Option5_2"
		Me._Option5_2.Visible = False
		Me._Option5_2.Size = New System.Drawing.Size(190, 24)
		Me._Option5_2.Text = "_Option5_2"
		Me.Option5.SetIndex(Me._Option5_2, CType(2, Short))
		Me.Label1.Location = New System.Drawing.Point(8, 176)
		Me.Label1.Name = "Label1"
		Me.Label1.Visible = False
		Me.Label1.Size = New System.Drawing.Size(190, 24)
		Me.Label1.Text = "Label1"
		Me.Label2.Location = New System.Drawing.Point(208, 176)
		Me.Label2.Name = "Label2"
		Me.Label2.Visible = False
		Me.Label2.Size = New System.Drawing.Size(190, 24)
		Me.Label2.Text = "Label2"
		Me.Label3.Location = New System.Drawing.Point(408, 176)
		Me.Label3.Name = "Label3"
		Me.Label3.Visible = False
		Me.Label3.Size = New System.Drawing.Size(190, 24)
		Me.Label3.Text = "Label3"
		Me.Label4.Location = New System.Drawing.Point(608, 176)
		Me.Label4.Name = "Label4"
		Me.Label4.Visible = False
		Me.Label4.Size = New System.Drawing.Size(190, 24)
		Me.Label4.Text = "Label4"
		Me.Text1.Location = New System.Drawing.Point(8, 204)
		Me.Text1.Name = "Text1"
		Me.Text1.Visible = False
		Me.Text1.Size = New System.Drawing.Size(190, 24)
		Me.Text2.Location = New System.Drawing.Point(208, 204)
		Me.Text2.Name = "Text2"
		Me.Text2.Visible = False
		Me.Text2.Size = New System.Drawing.Size(190, 24)
		Me.Text3.Location = New System.Drawing.Point(408, 204)
		Me.Text3.Name = "Text3"
		Me.Text3.Visible = False
		Me.Text3.Size = New System.Drawing.Size(190, 24)
		Me.Text4.Location = New System.Drawing.Point(608, 204)
		Me.Text4.Name = "Text4"
		Me.Text4.Visible = False
		Me.Text4.Size = New System.Drawing.Size(190, 24)
		Me.Text5.Location = New System.Drawing.Point(8, 232)
		Me.Text5.Name = "Text5"
		Me.Text5.Visible = False
		Me.Text5.Size = New System.Drawing.Size(190, 24)
		Me._Text6_0.Location = New System.Drawing.Point(208, 232)
		Me._Text6_0.Name = "_Text6_0"
		Me._Text6_0.Visible = False
		Me._Text6_0.Size = New System.Drawing.Size(190, 24)
		Me._Text6_0.Text = ""
		Me.Text6.SetIndex(Me._Text6_0, CType(0, Short))
		Me._Text6_1.Location = New System.Drawing.Point(408, 232)
		Me._Text6_1.Name = "_Text6_1"
		Me._Text6_1.Visible = False
		Me._Text6_1.Size = New System.Drawing.Size(190, 24)
		Me._Text6_1.Text = ""
		Me.Text6.SetIndex(Me._Text6_1, CType(1, Short))
		Me._Text6_2.Location = New System.Drawing.Point(608, 232)
		Me._Text6_2.Name = "_Text6_2"
		Me._Text6_2.Visible = False
		Me._Text6_2.Size = New System.Drawing.Size(190, 24)
		Me._Text6_2.Text = ""
		Me.Text6.SetIndex(Me._Text6_2, CType(2, Short))
		Me.TextBox9.Location = New System.Drawing.Point(8, 260)
		Me.TextBox9.Name = "TextBox9"
		Me.TextBox9.Visible = False
		Me.TextBox9.Size = New System.Drawing.Size(190, 24)
		Me.Command10.Location = New System.Drawing.Point(208, 260)
		Me.Command10.Name = "Command10"
		Me.Command10.Visible = False
		Me.Command10.Size = New System.Drawing.Size(190, 24)
		Me.Command10.Text = "Command10"
		Me.ms1.Location = New System.Drawing.Point(8, 288)
		Me.ms1.Name = "ms1"
		Me.ms1.Visible = False
		Me.ms1.Size = New System.Drawing.Size(796, 150)
		CType(Me.ms1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ms1.Cols = 8
		Me.MS2.Location = New System.Drawing.Point(8, 444)
		Me.MS2.Name = "MS2"
		Me.MS2.Visible = False
		Me.MS2.Size = New System.Drawing.Size(796, 150)
		CType(Me.MS2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MS2.Cols = 6
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(406, 180)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame5)
		Me.Frame5.Controls.Add(Me._Option5_0)
		Me.Frame5.Controls.Add(Me._Option5_1)
		Me.Frame5.Controls.Add(Me._Option5_2)
		Me.Controls.Add(Me.Check1)
		Me.Controls.Add(Me.Check2)
		Me.Controls.Add(Me.Check3)
		Me.Controls.Add(Me.Check4)
		Me.Controls.Add(Me.Check5)
		Me.Controls.Add(Me.Check6)
		Me.Controls.Add(Me.Check7)
		Me.Controls.Add(Me.Check8)
		Me.Controls.Add(Me.Check9)
		Me.Controls.Add(Me.Check10)
		Me.Controls.Add(Me.Check11)
		Me.Controls.Add(Me.Check12)
		Me.Controls.Add(Me.CheckBox10)
		Me.Controls.Add(Me.Option1)
		Me.Controls.Add(Me.Option2)
		Me.Controls.Add(Me.Option3)
		Me.Controls.Add(Me.Option4)
		Me.Controls.Add(Me.Option6)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Text2)
		Me.Controls.Add(Me.Text3)
		Me.Controls.Add(Me.Text4)
		Me.Controls.Add(Me.Text5)
		Me.Controls.Add(Me._Text6_0)
		Me.Controls.Add(Me._Text6_1)
		Me.Controls.Add(Me._Text6_2)
		Me.Controls.Add(Me.TextBox9)
		Me.Controls.Add(Me.Command10)
		Me.Controls.Add(Me.ms1)
		Me.Controls.Add(Me.MS2)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "os"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Осадка"
		CType(Me.Option5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text6, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region

	Private Sub os_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Закрытие только скрывает окно (кроме выхода из программы) и возвращает окно, из которого оно открыто.
		Me.Visible = False
		' This is the same rule as in the other forms: only the "exit" marker lets the form really
		' close.
		If Fund.ReportTextBox.Text <> "exit" Then
			e.Cancel = True
			Fund.Enabled = True
			Fund.Activate()
		End If
	End Sub

	''' <summary>
	''' The tick only switches Timer1 off, so the timer is one-shot. After it fires, Enabled being
	''' False is the only sign that the wait has run out.
	''' </summary>
	Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		' Время ожидания ответа модуля НДМ (Interval задает Fund) истекло.
		Timer1.Enabled = False
	End Sub
End Class
