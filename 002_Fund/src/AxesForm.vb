' Форма AxesForm: Оси здания (файла формы в проекте не было; элементы - те, что использует код программы).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class AxesForm
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' MS1 is given four columns after EndInit.
	''' </summary>
	Public WithEvents MS1 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents List2 As System.Windows.Forms.ListBox
	Public WithEvents List3 As System.Windows.Forms.ListBox
	Public WithEvents List4 As System.Windows.Forms.ListBox
	Public WithEvents List5 As System.Windows.Forms.ListBox
	Public WithEvents List6 As System.Windows.Forms.ListBox
	Public WithEvents List7 As System.Windows.Forms.ListBox
	Public WithEvents List8 As System.Windows.Forms.ListBox
	''' <summary>
	''' The timer starts disabled; something else must enable it.
	''' </summary>
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.MS1 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.MS1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.List1 = New System.Windows.Forms.ListBox()
		Me.List2 = New System.Windows.Forms.ListBox()
		Me.List3 = New System.Windows.Forms.ListBox()
		Me.List4 = New System.Windows.Forms.ListBox()
		Me.List5 = New System.Windows.Forms.ListBox()
		Me.List6 = New System.Windows.Forms.ListBox()
		Me.List7 = New System.Windows.Forms.ListBox()
		Me.List8 = New System.Windows.Forms.ListBox()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.SuspendLayout()
		Me.MS1.Location = New System.Drawing.Point(8, 8)
		Me.MS1.Name = "MS1"
		Me.MS1.Size = New System.Drawing.Size(796, 150)
		CType(Me.MS1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MS1.Cols = 4
		Me.List1.Location = New System.Drawing.Point(8, 164)
		Me.List1.Name = "List1"
		Me.List1.Size = New System.Drawing.Size(190, 80)
		Me.List2.Location = New System.Drawing.Point(208, 164)
		Me.List2.Name = "List2"
		Me.List2.Size = New System.Drawing.Size(190, 80)
		Me.List3.Location = New System.Drawing.Point(408, 164)
		Me.List3.Name = "List3"
		Me.List3.Size = New System.Drawing.Size(190, 80)
		Me.List4.Location = New System.Drawing.Point(608, 164)
		Me.List4.Name = "List4"
		Me.List4.Size = New System.Drawing.Size(190, 80)
		Me.List5.Location = New System.Drawing.Point(8, 192)
		Me.List5.Name = "List5"
		Me.List5.Size = New System.Drawing.Size(190, 80)
		Me.List6.Location = New System.Drawing.Point(208, 192)
		Me.List6.Name = "List6"
		Me.List6.Size = New System.Drawing.Size(190, 80)
		Me.List7.Location = New System.Drawing.Point(408, 192)
		Me.List7.Name = "List7"
		Me.List7.Size = New System.Drawing.Size(190, 80)
		Me.List8.Location = New System.Drawing.Point(608, 192)
		Me.List8.Name = "List8"
		Me.List8.Size = New System.Drawing.Size(190, 80)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(816, 220)
		Me.Controls.Add(Me.MS1)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.List2)
		Me.Controls.Add(Me.List3)
		Me.Controls.Add(Me.List4)
		Me.Controls.Add(Me.List5)
		Me.Controls.Add(Me.List6)
		Me.Controls.Add(Me.List7)
		Me.Controls.Add(Me.List8)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "AxesForm"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Оси здания"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region

	Private Sub AxesForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Закрытие только скрывает окно (кроме выхода из программы) и возвращает окно, из которого оно открыто.
		Me.Visible = False
		' Any text other than "exit" cancels the close, so the form instance survives to be shown
		' again.
		If Fund.ReportTextBox.Text <> "exit" Then
			e.Cancel = True
			' PlanForm was disabled while this window was in use and is given back here.
			PlanForm.Enabled = True
			PlanForm.Activate()
		End If
	End Sub

	''' <summary>
	''' The tick disables the timer first so it acts once per start, setting b_list a single time.
	''' </summary>
	Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		' Базовые точки изменены (sh_bt ждет b_list).
		Timer1.Enabled = False
		b_list = True
	End Sub
End Class
