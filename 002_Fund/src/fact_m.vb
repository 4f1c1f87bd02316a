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
		CType(Me.Check1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.m_podg.Name = "m_podg"
		Me.m_podg.Text = "m_podg"
		Me.m_podl.Name = "m_podl"
		Me.m_podl.Text = "m_podl"
		Me.m_pdb.Name = "m_pdb"
		Me.m_pdb.Text = "m_pdb"
		Me.m_unik.Name = "m_unik"
		Me.m_unik.Text = "m_unik"
		Me._Check1_0.Location = New System.Drawing.Point(8, 33)
		Me._Check1_0.Name = "_Check1_0"
		Me._Check1_0.Size = New System.Drawing.Size(190, 24)
		Me._Check1_0.Text = "_Check1_0"
		Me.Check1.SetIndex(Me._Check1_0, CType(0, Short))
		Me._Check1_1.Location = New System.Drawing.Point(208, 33)
		Me._Check1_1.Name = "_Check1_1"
		Me._Check1_1.Size = New System.Drawing.Size(190, 24)
		Me._Check1_1.Text = "_Check1_1"
		Me.Check1.SetIndex(Me._Check1_1, CType(1, Short))
		Me._Check1_2.Location = New System.Drawing.Point(408, 33)
		Me._Check1_2.Name = "_Check1_2"
		Me._Check1_2.Size = New System.Drawing.Size(190, 24)
		Me._Check1_2.Text = "_Check1_2"
		Me.Check1.SetIndex(Me._Check1_2, CType(2, Short))
		Me._Check1_3.Location = New System.Drawing.Point(608, 33)
		Me._Check1_3.Name = "_Check1_3"
		Me._Check1_3.Size = New System.Drawing.Size(190, 24)
		Me._Check1_3.Text = "_Check1_3"
		Me.Check1.SetIndex(Me._Check1_3, CType(3, Short))
		Me._Check1_4.Location = New System.Drawing.Point(8, 215)
		Me._Check1_4.Name = "_Check1_4"
		Me._Check1_4.Size = New System.Drawing.Size(190, 24)
		Me._Check1_4.Text = "_Check1_4"
		Me.Check1.SetIndex(Me._Check1_4, CType(4, Short))
		Me._Check1_5.Location = New System.Drawing.Point(208, 215)
		Me._Check1_5.Name = "_Check1_5"
		Me._Check1_5.Size = New System.Drawing.Size(190, 24)
		Me._Check1_5.Text = "_Check1_5"
		Me.Check1.SetIndex(Me._Check1_5, CType(5, Short))
		Me._Check1_6.Location = New System.Drawing.Point(408, 215)
		Me._Check1_6.Name = "_Check1_6"
		Me._Check1_6.Size = New System.Drawing.Size(190, 24)
		Me._Check1_6.Text = "_Check1_6"
		Me.Check1.SetIndex(Me._Check1_6, CType(6, Short))
		Me._Check1_7.Location = New System.Drawing.Point(608, 215)
		Me._Check1_7.Name = "_Check1_7"
		Me._Check1_7.Size = New System.Drawing.Size(190, 24)
		Me._Check1_7.Text = "_Check1_7"
		Me.Check1.SetIndex(Me._Check1_7, CType(7, Short))
		Me.Check2.Location = New System.Drawing.Point(8, 61)
		Me.Check2.Name = "Check2"
		Me.Check2.Size = New System.Drawing.Size(190, 24)
		Me.Check2.Text = "Check2"
		Me.Text1.Location = New System.Drawing.Point(208, 61)
		Me.Text1.Name = "Text1"
		Me.Text1.Size = New System.Drawing.Size(190, 24)
		Me.Text2.Location = New System.Drawing.Point(408, 61)
		Me.Text2.Name = "Text2"
		Me.Text2.Size = New System.Drawing.Size(190, 24)
		Me.Text3.Location = New System.Drawing.Point(608, 61)
		Me.Text3.Name = "Text3"
		Me.Text3.Size = New System.Drawing.Size(190, 24)
		Me.P1.Location = New System.Drawing.Point(8, 89)
		Me.P1.Name = "P1"
		Me.P1.Size = New System.Drawing.Size(190, 120)
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_podg, Me.m_podl, Me.m_pdb, Me.m_unik})
		Me.MainMenu1.Name = "MainMenu1"
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(816, 245)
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
