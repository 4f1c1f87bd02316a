' Форма polez: Нагрузки на уступы фундамента (файла формы в проекте не было; элементы - те, что использует код программы).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class polez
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
	Public WithEvents chb1 As System.Windows.Forms.CheckBox
	Public WithEvents chb2 As System.Windows.Forms.CheckBox
	Public WithEvents chb3 As System.Windows.Forms.CheckBox
	Public WithEvents chb4 As System.Windows.Forms.CheckBox
	Public WithEvents Check6 As System.Windows.Forms.CheckBox
	Public WithEvents Check7 As System.Windows.Forms.CheckBox
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents MS1 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents MS2 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents MS3 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents MS4 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents MS5 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents Image2 As System.Windows.Forms.PictureBox
	Public WithEvents Image6 As System.Windows.Forms.PictureBox
	Public WithEvents Image9 As System.Windows.Forms.PictureBox
	Public WithEvents Image10 As System.Windows.Forms.PictureBox
	Public WithEvents Image11 As System.Windows.Forms.PictureBox
	Public WithEvents p1 As System.Windows.Forms.PictureBox
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents Timer2 As System.Windows.Forms.Timer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(polez))
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
		Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
		Me.chb1 = New System.Windows.Forms.CheckBox()
		Me.chb2 = New System.Windows.Forms.CheckBox()
		Me.chb3 = New System.Windows.Forms.CheckBox()
		Me.chb4 = New System.Windows.Forms.CheckBox()
		Me.Check6 = New System.Windows.Forms.CheckBox()
		Me.Check7 = New System.Windows.Forms.CheckBox()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.MS1 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.MS1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MS2 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.MS2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MS3 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.MS3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MS4 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.MS4, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MS5 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.MS5, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Image1 = New System.Windows.Forms.PictureBox()
		Me.Image2 = New System.Windows.Forms.PictureBox()
		Me.Image6 = New System.Windows.Forms.PictureBox()
		Me.Image9 = New System.Windows.Forms.PictureBox()
		Me.Image10 = New System.Windows.Forms.PictureBox()
		Me.Image11 = New System.Windows.Forms.PictureBox()
		Me.p1 = New System.Windows.Forms.PictureBox()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
		Me.SuspendLayout()
		Me.ToolStripButton1.Name = "ToolStripButton1"
		Me.ToolStripButton1.Text = "ToolStripButton1"
		Me.ToolStripButton2.Name = "ToolStripButton2"
		Me.ToolStripButton2.Text = "ToolStripButton2"
		Me.ToolStripButton3.Name = "ToolStripButton3"
		Me.ToolStripButton3.Text = "ToolStripButton3"
		Me.ToolStripButton4.Name = "ToolStripButton4"
		Me.ToolStripButton4.Text = "ToolStripButton4"
		Me.chb1.Location = New System.Drawing.Point(8, 33)
		Me.chb1.Name = "chb1"
		Me.chb1.Size = New System.Drawing.Size(190, 24)
		Me.chb1.Text = "chb1"
		Me.chb2.Location = New System.Drawing.Point(208, 33)
		Me.chb2.Name = "chb2"
		Me.chb2.Size = New System.Drawing.Size(190, 24)
		Me.chb2.Text = "chb2"
		Me.chb3.Location = New System.Drawing.Point(408, 33)
		Me.chb3.Name = "chb3"
		Me.chb3.Size = New System.Drawing.Size(190, 24)
		Me.chb3.Text = "chb3"
		Me.chb4.Location = New System.Drawing.Point(608, 33)
		Me.chb4.Name = "chb4"
		Me.chb4.Size = New System.Drawing.Size(190, 24)
		Me.chb4.Text = "chb4"
		Me.Check6.Location = New System.Drawing.Point(8, 61)
		Me.Check6.Name = "Check6"
		Me.Check6.Size = New System.Drawing.Size(190, 24)
		Me.Check6.Text = "Check6"
		Me.Check7.Location = New System.Drawing.Point(208, 61)
		Me.Check7.Name = "Check7"
		Me.Check7.Size = New System.Drawing.Size(190, 24)
		Me.Check7.Text = "Check7"
		Me.Command2.Location = New System.Drawing.Point(408, 61)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(190, 24)
		Me.Command2.Text = "Command2"
		Me.MS1.Location = New System.Drawing.Point(8, 89)
		Me.MS1.Name = "MS1"
		Me.MS1.Size = New System.Drawing.Size(796, 150)
		CType(Me.MS1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MS1.Cols = 5
		Me.MS2.Location = New System.Drawing.Point(8, 245)
		Me.MS2.Name = "MS2"
		Me.MS2.Size = New System.Drawing.Size(796, 150)
		CType(Me.MS2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MS2.Cols = 28
		Me.MS3.Location = New System.Drawing.Point(8, 401)
		Me.MS3.Name = "MS3"
		Me.MS3.Size = New System.Drawing.Size(796, 150)
		CType(Me.MS3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MS3.Cols = 5
		Me.MS4.Location = New System.Drawing.Point(8, 557)
		Me.MS4.Name = "MS4"
		Me.MS4.Size = New System.Drawing.Size(796, 150)
		CType(Me.MS4, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MS4.Cols = 5
		Me.MS5.Location = New System.Drawing.Point(8, 713)
		Me.MS5.Name = "MS5"
		Me.MS5.Size = New System.Drawing.Size(796, 150)
		CType(Me.MS5, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MS5.Cols = 5
		Me.Image1.Location = New System.Drawing.Point(8, 869)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(190, 120)
		Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
		Me.Image2.Location = New System.Drawing.Point(208, 869)
		Me.Image2.Name = "Image2"
		Me.Image2.Size = New System.Drawing.Size(190, 120)
		Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
		Me.Image6.Location = New System.Drawing.Point(408, 869)
		Me.Image6.Name = "Image6"
		Me.Image6.Size = New System.Drawing.Size(190, 120)
		Me.Image6.Image = CType(resources.GetObject("Image6.Image"), System.Drawing.Image)
		Me.Image9.Location = New System.Drawing.Point(608, 869)
		Me.Image9.Name = "Image9"
		Me.Image9.Size = New System.Drawing.Size(190, 120)
		Me.Image9.Image = CType(resources.GetObject("Image9.Image"), System.Drawing.Image)
		Me.Image10.Location = New System.Drawing.Point(8, 897)
		Me.Image10.Name = "Image10"
		Me.Image10.Size = New System.Drawing.Size(190, 120)
		Me.Image10.Image = CType(resources.GetObject("Image10.Image"), System.Drawing.Image)
		Me.Image11.Location = New System.Drawing.Point(208, 897)
		Me.Image11.Name = "Image11"
		Me.Image11.Size = New System.Drawing.Size(190, 120)
		Me.Image11.Image = CType(resources.GetObject("Image11.Image"), System.Drawing.Image)
		Me.p1.Location = New System.Drawing.Point(408, 897)
		Me.p1.Name = "p1"
		Me.p1.Size = New System.Drawing.Size(190, 120)
		Me.p1.Image = CType(resources.GetObject("p1.Image"), System.Drawing.Image)
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4})
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(816, 925)
		Me.Controls.Add(Me.chb1)
		Me.Controls.Add(Me.chb2)
		Me.Controls.Add(Me.chb3)
		Me.Controls.Add(Me.chb4)
		Me.Controls.Add(Me.Check6)
		Me.Controls.Add(Me.Check7)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.MS1)
		Me.Controls.Add(Me.MS2)
		Me.Controls.Add(Me.MS3)
		Me.Controls.Add(Me.MS4)
		Me.Controls.Add(Me.MS5)
		Me.Controls.Add(Me.Image1)
		Me.Controls.Add(Me.Image2)
		Me.Controls.Add(Me.Image6)
		Me.Controls.Add(Me.Image9)
		Me.Controls.Add(Me.Image10)
		Me.Controls.Add(Me.Image11)
		Me.Controls.Add(Me.p1)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "polez"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Нагрузки на уступы фундамента"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region

	Private Sub polez_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Закрытие только скрывает окно (кроме выхода из программы) и возвращает окно, из которого оно открыто.
		Me.Visible = False
		If Fund.ReportTextBox.Text <> "exit" Then
			e.Cancel = True
			Fund.Enabled = True
			Fund.Activate()
		End If
	End Sub

	Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick, Timer2.Tick
		' Fund ждет, пока s_pole не станет пустой: таблица нагрузок на уступы марки s_pole готова.
		CType(sender, System.Windows.Forms.Timer).Enabled = False
		s_pole = ""
	End Sub
End Class
