' Форма Fom: Нагрузки на фундамент оборудования (файла формы в проекте не было; элементы - те, что использует код программы).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Fom
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' The constructor only runs InitializeComponent, so every control field below is Nothing until
	''' New has returned.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	''' <summary>
	''' Container passed to the Text1 control array when it is created, so the array is held among
	''' the form's components.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Text1 groups _Text1_5 to _Text1_9 under indexes 5 to 9 through SetIndex, so code reaches
	''' them as Text1(5) to Text1(9); no other index is assigned here.
	''' </summary>
	Public WithEvents Text1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents _Text1_5 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_6 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_7 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_8 As System.Windows.Forms.TextBox
	Public WithEvents _Text1_9 As System.Windows.Forms.TextBox
	''' <summary>
	''' TextBox1 to TextBox29 stand outside the Text1 array and continue the same grid, four boxes
	''' per row at x 8, 208, 408 and 608, with rows 28 pixels apart from y 8 down to y 260.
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
	Public WithEvents TextBox17 As System.Windows.Forms.TextBox
	Public WithEvents TextBox18 As System.Windows.Forms.TextBox
	Public WithEvents TextBox19 As System.Windows.Forms.TextBox
	Public WithEvents TextBox20 As System.Windows.Forms.TextBox
	Public WithEvents TextBox21 As System.Windows.Forms.TextBox
	Public WithEvents TextBox22 As System.Windows.Forms.TextBox
	Public WithEvents TextBox23 As System.Windows.Forms.TextBox
	Public WithEvents TextBox24 As System.Windows.Forms.TextBox
	Public WithEvents TextBox25 As System.Windows.Forms.TextBox
	Public WithEvents TextBox26 As System.Windows.Forms.TextBox
	Public WithEvents TextBox27 As System.Windows.Forms.TextBox
	Public WithEvents TextBox28 As System.Windows.Forms.TextBox
	Public WithEvents TextBox29 As System.Windows.Forms.TextBox
	Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
	''' <summary>
	''' The three radio buttons share one container, the form itself, so checking one of them clears
	''' the other two.
	''' </summary>
	Public WithEvents RadioButton4 As System.Windows.Forms.RadioButton
	Public WithEvents RadioButton5 As System.Windows.Forms.RadioButton
	Public WithEvents RadioButton6 As System.Windows.Forms.RadioButton
	''' <summary>
	''' dg1 runs 796 pixels wide under the boxes, with five columns whose headers are just the
	''' numbers 1 to 5.
	''' </summary>
	Public WithEvents dg1 As System.Windows.Forms.DataGridView
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.Text1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me._Text1_5 = New System.Windows.Forms.TextBox()
		Me._Text1_6 = New System.Windows.Forms.TextBox()
		Me._Text1_7 = New System.Windows.Forms.TextBox()
		Me._Text1_8 = New System.Windows.Forms.TextBox()
		Me._Text1_9 = New System.Windows.Forms.TextBox()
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
		Me.TextBox17 = New System.Windows.Forms.TextBox()
		Me.TextBox18 = New System.Windows.Forms.TextBox()
		Me.TextBox19 = New System.Windows.Forms.TextBox()
		Me.TextBox20 = New System.Windows.Forms.TextBox()
		Me.TextBox21 = New System.Windows.Forms.TextBox()
		Me.TextBox22 = New System.Windows.Forms.TextBox()
		Me.TextBox23 = New System.Windows.Forms.TextBox()
		Me.TextBox24 = New System.Windows.Forms.TextBox()
		Me.TextBox25 = New System.Windows.Forms.TextBox()
		Me.TextBox26 = New System.Windows.Forms.TextBox()
		Me.TextBox27 = New System.Windows.Forms.TextBox()
		Me.TextBox28 = New System.Windows.Forms.TextBox()
		Me.TextBox29 = New System.Windows.Forms.TextBox()
		Me.ComboBox1 = New System.Windows.Forms.ComboBox()
		Me.RadioButton4 = New System.Windows.Forms.RadioButton()
		Me.RadioButton5 = New System.Windows.Forms.RadioButton()
		Me.RadioButton6 = New System.Windows.Forms.RadioButton()
		Me.dg1 = New System.Windows.Forms.DataGridView()
		CType(Me.Text1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me._Text1_5.Location = New System.Drawing.Point(8, 8)
		Me._Text1_5.Name = "_Text1_5"
		Me._Text1_5.Size = New System.Drawing.Size(190, 24)
		Me._Text1_5.Text = ""
		Me.Text1.SetIndex(Me._Text1_5, CType(5, Short))
		Me._Text1_6.Location = New System.Drawing.Point(208, 8)
		Me._Text1_6.Name = "_Text1_6"
		Me._Text1_6.Size = New System.Drawing.Size(190, 24)
		Me._Text1_6.Text = ""
		Me.Text1.SetIndex(Me._Text1_6, CType(6, Short))
		Me._Text1_7.Location = New System.Drawing.Point(408, 8)
		Me._Text1_7.Name = "_Text1_7"
		Me._Text1_7.Size = New System.Drawing.Size(190, 24)
		Me._Text1_7.Text = ""
		Me.Text1.SetIndex(Me._Text1_7, CType(7, Short))
		Me._Text1_8.Location = New System.Drawing.Point(608, 8)
		Me._Text1_8.Name = "_Text1_8"
		Me._Text1_8.Size = New System.Drawing.Size(190, 24)
		Me._Text1_8.Text = ""
		Me.Text1.SetIndex(Me._Text1_8, CType(8, Short))
		Me._Text1_9.Location = New System.Drawing.Point(8, 36)
		Me._Text1_9.Name = "_Text1_9"
		Me._Text1_9.Size = New System.Drawing.Size(190, 24)
		Me._Text1_9.Text = ""
		Me.Text1.SetIndex(Me._Text1_9, CType(9, Short))
		Me.TextBox1.Location = New System.Drawing.Point(208, 36)
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(190, 24)
		Me.TextBox2.Location = New System.Drawing.Point(408, 36)
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Size = New System.Drawing.Size(190, 24)
		Me.TextBox3.Location = New System.Drawing.Point(608, 36)
		Me.TextBox3.Name = "TextBox3"
		Me.TextBox3.Size = New System.Drawing.Size(190, 24)
		Me.TextBox4.Location = New System.Drawing.Point(8, 64)
		Me.TextBox4.Name = "TextBox4"
		Me.TextBox4.Size = New System.Drawing.Size(190, 24)
		Me.TextBox5.Location = New System.Drawing.Point(208, 64)
		Me.TextBox5.Name = "TextBox5"
		Me.TextBox5.Size = New System.Drawing.Size(190, 24)
		Me.TextBox6.Location = New System.Drawing.Point(408, 64)
		Me.TextBox6.Name = "TextBox6"
		Me.TextBox6.Size = New System.Drawing.Size(190, 24)
		Me.TextBox7.Location = New System.Drawing.Point(608, 64)
		Me.TextBox7.Name = "TextBox7"
		Me.TextBox7.Size = New System.Drawing.Size(190, 24)
		Me.TextBox8.Location = New System.Drawing.Point(8, 92)
		Me.TextBox8.Name = "TextBox8"
		Me.TextBox8.Size = New System.Drawing.Size(190, 24)
		Me.TextBox9.Location = New System.Drawing.Point(208, 92)
		Me.TextBox9.Name = "TextBox9"
		Me.TextBox9.Size = New System.Drawing.Size(190, 24)
		Me.TextBox10.Location = New System.Drawing.Point(408, 92)
		Me.TextBox10.Name = "TextBox10"
		Me.TextBox10.Size = New System.Drawing.Size(190, 24)
		Me.TextBox11.Location = New System.Drawing.Point(608, 92)
		Me.TextBox11.Name = "TextBox11"
		Me.TextBox11.Size = New System.Drawing.Size(190, 24)
		Me.TextBox12.Location = New System.Drawing.Point(8, 120)
		Me.TextBox12.Name = "TextBox12"
		Me.TextBox12.Size = New System.Drawing.Size(190, 24)
		Me.TextBox13.Location = New System.Drawing.Point(208, 120)
		Me.TextBox13.Name = "TextBox13"
		Me.TextBox13.Size = New System.Drawing.Size(190, 24)
		Me.TextBox14.Location = New System.Drawing.Point(408, 120)
		Me.TextBox14.Name = "TextBox14"
		Me.TextBox14.Size = New System.Drawing.Size(190, 24)
		Me.TextBox15.Location = New System.Drawing.Point(608, 120)
		Me.TextBox15.Name = "TextBox15"
		Me.TextBox15.Size = New System.Drawing.Size(190, 24)
		Me.TextBox16.Location = New System.Drawing.Point(8, 148)
		Me.TextBox16.Name = "TextBox16"
		Me.TextBox16.Size = New System.Drawing.Size(190, 24)
		Me.TextBox17.Location = New System.Drawing.Point(208, 148)
		Me.TextBox17.Name = "TextBox17"
		Me.TextBox17.Size = New System.Drawing.Size(190, 24)
		Me.TextBox18.Location = New System.Drawing.Point(408, 148)
		Me.TextBox18.Name = "TextBox18"
		Me.TextBox18.Size = New System.Drawing.Size(190, 24)
		Me.TextBox19.Location = New System.Drawing.Point(608, 148)
		Me.TextBox19.Name = "TextBox19"
		Me.TextBox19.Size = New System.Drawing.Size(190, 24)
		Me.TextBox20.Location = New System.Drawing.Point(8, 176)
		Me.TextBox20.Name = "TextBox20"
		Me.TextBox20.Size = New System.Drawing.Size(190, 24)
		Me.TextBox21.Location = New System.Drawing.Point(208, 176)
		Me.TextBox21.Name = "TextBox21"
		Me.TextBox21.Size = New System.Drawing.Size(190, 24)
		Me.TextBox22.Location = New System.Drawing.Point(408, 176)
		Me.TextBox22.Name = "TextBox22"
		Me.TextBox22.Size = New System.Drawing.Size(190, 24)
		Me.TextBox23.Location = New System.Drawing.Point(608, 176)
		Me.TextBox23.Name = "TextBox23"
		Me.TextBox23.Size = New System.Drawing.Size(190, 24)
		Me.TextBox24.Location = New System.Drawing.Point(8, 204)
		Me.TextBox24.Name = "TextBox24"
		Me.TextBox24.Size = New System.Drawing.Size(190, 24)
		Me.TextBox25.Location = New System.Drawing.Point(208, 204)
		Me.TextBox25.Name = "TextBox25"
		Me.TextBox25.Size = New System.Drawing.Size(190, 24)
		Me.TextBox26.Location = New System.Drawing.Point(408, 204)
		Me.TextBox26.Name = "TextBox26"
		Me.TextBox26.Size = New System.Drawing.Size(190, 24)
		Me.TextBox27.Location = New System.Drawing.Point(608, 204)
		Me.TextBox27.Name = "TextBox27"
		Me.TextBox27.Size = New System.Drawing.Size(190, 24)
		Me.TextBox28.Location = New System.Drawing.Point(8, 232)
		Me.TextBox28.Name = "TextBox28"
		Me.TextBox28.Size = New System.Drawing.Size(190, 24)
		Me.TextBox29.Location = New System.Drawing.Point(208, 232)
		Me.TextBox29.Name = "TextBox29"
		Me.TextBox29.Size = New System.Drawing.Size(190, 24)
		Me.ComboBox1.Location = New System.Drawing.Point(408, 232)
		Me.ComboBox1.Name = "ComboBox1"
		Me.ComboBox1.Size = New System.Drawing.Size(190, 24)
		Me.RadioButton4.Location = New System.Drawing.Point(608, 232)
		Me.RadioButton4.Name = "RadioButton4"
		Me.RadioButton4.Size = New System.Drawing.Size(190, 24)
		Me.RadioButton4.Text = "RadioButton4"
		Me.RadioButton5.Location = New System.Drawing.Point(8, 260)
		Me.RadioButton5.Name = "RadioButton5"
		Me.RadioButton5.Size = New System.Drawing.Size(190, 24)
		Me.RadioButton5.Text = "RadioButton5"
		Me.RadioButton6.Location = New System.Drawing.Point(208, 260)
		Me.RadioButton6.Name = "RadioButton6"
		Me.RadioButton6.Size = New System.Drawing.Size(190, 24)
		Me.RadioButton6.Text = "RadioButton6"
		Me.dg1.Location = New System.Drawing.Point(8, 288)
		Me.dg1.Name = "dg1"
		Me.dg1.Size = New System.Drawing.Size(796, 150)
		Me.dg1.Columns.Add("Column1", "1")
		Me.dg1.Columns.Add("Column2", "2")
		Me.dg1.Columns.Add("Column3", "3")
		Me.dg1.Columns.Add("Column4", "4")
		Me.dg1.Columns.Add("Column5", "5")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(816, 444)
		Me.Controls.Add(Me._Text1_5)
		Me.Controls.Add(Me._Text1_6)
		Me.Controls.Add(Me._Text1_7)
		Me.Controls.Add(Me._Text1_8)
		Me.Controls.Add(Me._Text1_9)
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
		Me.Controls.Add(Me.TextBox17)
		Me.Controls.Add(Me.TextBox18)
		Me.Controls.Add(Me.TextBox19)
		Me.Controls.Add(Me.TextBox20)
		Me.Controls.Add(Me.TextBox21)
		Me.Controls.Add(Me.TextBox22)
		Me.Controls.Add(Me.TextBox23)
		Me.Controls.Add(Me.TextBox24)
		Me.Controls.Add(Me.TextBox25)
		Me.Controls.Add(Me.TextBox26)
		Me.Controls.Add(Me.TextBox27)
		Me.Controls.Add(Me.TextBox28)
		Me.Controls.Add(Me.TextBox29)
		Me.Controls.Add(Me.ComboBox1)
		Me.Controls.Add(Me.RadioButton4)
		Me.Controls.Add(Me.RadioButton5)
		Me.Controls.Add(Me.RadioButton6)
		Me.Controls.Add(Me.dg1)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "Fom"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Нагрузки на фундамент оборудования"
		CType(Me.Text1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region

	''' <summary>
	''' The window is hidden in every case; only when b_fom_close is True is the close cancelled and
	''' control handed back to Fund, otherwise the close goes ahead.
	''' </summary>
	Private Sub Fom_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Закрытие только скрывает окно (кроме выхода из программы) и возвращает окно, из которого оно открыто.
		Me.Visible = False
		If b_fom_close Then
			' Cancelling keeps the form from closing, so its boxes keep their contents for the
			' next showing.
			e.Cancel = True
			' Fund is enabled before Activate, because a disabled form cannot take the focus.
			Fund.Enabled = True
			Fund.Activate()
		End If
	End Sub
End Class
