' Форма kolpod: Нагрузки на подколонники (файла формы в проекте не было; элементы - те, что использует код программы).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class kolpod
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' MS3 is a FlexGrid ActiveX control. Its 6 columns are set after EndInit, once the control has
	''' been initialised.
	''' </summary>
	Public WithEvents MS3 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents Image3 As System.Windows.Forms.PictureBox
	Public WithEvents Image4 As System.Windows.Forms.PictureBox
	Public WithEvents Image5 As System.Windows.Forms.PictureBox
	''' <summary>
	''' Image7 is a VB6-style control array. InitializeComponent registers _Image7_0 to _Image7_3
	''' under indices 0 to 3, so the four pictures can be addressed as Image7(i).
	''' </summary>
	Public WithEvents Image7 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents _Image7_0 As System.Windows.Forms.PictureBox
	Public WithEvents _Image7_1 As System.Windows.Forms.PictureBox
	Public WithEvents _Image7_2 As System.Windows.Forms.PictureBox
	Public WithEvents _Image7_3 As System.Windows.Forms.PictureBox
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(kolpod))
		Me.Image7 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(components)
		Me.MS3 = New AxMSFlexGridLib.AxMSFlexGrid()
		CType(Me.MS3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.List1 = New System.Windows.Forms.ListBox()
		Me.Image3 = New System.Windows.Forms.PictureBox()
		Me.Image4 = New System.Windows.Forms.PictureBox()
		Me.Image5 = New System.Windows.Forms.PictureBox()
		Me._Image7_0 = New System.Windows.Forms.PictureBox()
		Me._Image7_1 = New System.Windows.Forms.PictureBox()
		Me._Image7_2 = New System.Windows.Forms.PictureBox()
		Me._Image7_3 = New System.Windows.Forms.PictureBox()
		CType(Me.Image7, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.MS3.Location = New System.Drawing.Point(8, 8)
		Me.MS3.Name = "MS3"
		Me.MS3.Size = New System.Drawing.Size(796, 150)
		CType(Me.MS3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MS3.Cols = 6
		Me.List1.Location = New System.Drawing.Point(8, 164)
		Me.List1.Name = "List1"
		Me.List1.Size = New System.Drawing.Size(190, 80)
		Me.Image3.Location = New System.Drawing.Point(208, 164)
		Me.Image3.Name = "Image3"
		Me.Image3.Size = New System.Drawing.Size(190, 120)
		Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
		Me.Image4.Location = New System.Drawing.Point(408, 164)
		Me.Image4.Name = "Image4"
		Me.Image4.Size = New System.Drawing.Size(190, 120)
		Me.Image4.Image = CType(resources.GetObject("Image4.Image"), System.Drawing.Image)
		Me.Image5.Location = New System.Drawing.Point(608, 164)
		Me.Image5.Name = "Image5"
		Me.Image5.Size = New System.Drawing.Size(190, 120)
		Me.Image5.Image = CType(resources.GetObject("Image5.Image"), System.Drawing.Image)
		Me._Image7_0.Location = New System.Drawing.Point(8, 192)
		Me._Image7_0.Name = "_Image7_0"
		Me._Image7_0.Size = New System.Drawing.Size(190, 120)
		Me._Image7_0.Text = ""
		Me._Image7_0.Image = CType(resources.GetObject("_Image7_0.Image"), System.Drawing.Image)
		Me.Image7.SetIndex(Me._Image7_0, CType(0, Short))
		Me._Image7_1.Location = New System.Drawing.Point(208, 192)
		Me._Image7_1.Name = "_Image7_1"
		Me._Image7_1.Size = New System.Drawing.Size(190, 120)
		Me._Image7_1.Text = ""
		Me._Image7_1.Image = CType(resources.GetObject("_Image7_1.Image"), System.Drawing.Image)
		Me.Image7.SetIndex(Me._Image7_1, CType(1, Short))
		Me._Image7_2.Location = New System.Drawing.Point(408, 192)
		Me._Image7_2.Name = "_Image7_2"
		Me._Image7_2.Size = New System.Drawing.Size(190, 120)
		Me._Image7_2.Text = ""
		Me._Image7_2.Image = CType(resources.GetObject("_Image7_2.Image"), System.Drawing.Image)
		Me.Image7.SetIndex(Me._Image7_2, CType(2, Short))
		Me._Image7_3.Location = New System.Drawing.Point(608, 192)
		Me._Image7_3.Name = "_Image7_3"
		Me._Image7_3.Size = New System.Drawing.Size(190, 120)
		Me._Image7_3.Text = ""
		Me._Image7_3.Image = CType(resources.GetObject("_Image7_3.Image"), System.Drawing.Image)
		Me.Image7.SetIndex(Me._Image7_3, CType(3, Short))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(816, 220)
		Me.Controls.Add(Me.MS3)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.Image3)
		Me.Controls.Add(Me.Image4)
		Me.Controls.Add(Me.Image5)
		Me.Controls.Add(Me._Image7_0)
		Me.Controls.Add(Me._Image7_1)
		Me.Controls.Add(Me._Image7_2)
		Me.Controls.Add(Me._Image7_3)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "kolpod"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Нагрузки на подколонники"
		CType(Me.Image7, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region

	Private Sub kolpod_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Закрытие только скрывает окно (кроме выхода из программы) и возвращает окно, из которого оно открыто.
		Me.Visible = False
		' Unless Fund.ReportTextBox holds "exit", the close is cancelled. The hidden form keeps
		' its grid, list and pictures for the next time it is shown.
		If Fund.ReportTextBox.Text <> "exit" Then
			e.Cancel = True
			Fund.Enabled = True
			Fund.Activate()
		End If
	End Sub
End Class
