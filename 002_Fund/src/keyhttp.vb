' Форма keyhttp: Проверка обновлений (файла формы в проекте не было; элементы - те, что использует код программы).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class keyhttp
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	Private components As System.ComponentModel.IContainer
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.SuspendLayout()
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(390, 24)
		Me.Label1.Text = "Соединение с сервером обновлений..."
		Me.Timer1.Interval = 100
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(816, 120)
		Me.Controls.Add(Me.Label1)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "keyhttp"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Проверка обновлений"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region

	Private Sub keyhttp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Закрытие только скрывает окно (кроме выхода из программы) и возвращает окно, из которого оно открыто.
		Me.Visible = False
		If Fund.ReportTextBox.Text <> "exit" Then
			e.Cancel = True
			Fund.Enabled = True
			Fund.Activate()
		End If
	End Sub

	Private Sub keyhttp_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
		' Showing the form starts Timer1 (100 ms), so the download runs only after the window is
		' on screen; hiding the form does not stop the timer, because the tick switches it off
		' itself.
		If Me.Visible Then Timer1.Enabled = True
	End Sub

	''' <summary>
	''' The tick acts on the shared i_keyform. A value of 1 saves the update list into stempdir_,
	''' and 4 saves the archive named from s_newver. Any other value downloads nothing yet still
	''' yields 0.
	''' </summary>
	Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		' i_keyform = 1 - список обновлений (zenmetro_new.txt), 4 - файлы новой версии s_newver;
		' Fund ждет смены i_keyform (2 - список не получен).
		Timer1.Enabled = False
		' The timer is disabled before this point, so each showing makes at most one download
		' attempt.
		Try
			Using wclient = New System.Net.WebClient()
				wclient.Headers.Add("User-Agent", "MyApp")
				If i_keyform = 1 Then wclient.DownloadFile("http://updates.example/program/new.txt", stempdir_ & "zenmetro_new.txt")
				If i_keyform = 4 Then wclient.DownloadFile("http://updates.example/program/FD_" & s_newver & ".zip", stempdir_ & "FD_" & s_newver & ".zip")
			End Using
			i_keyform = 0
		Catch
			' Any network, HTTP or file error maps to 2, which Fund reads as a failed check.
			i_keyform = 2
		End Try
		' Close goes through keyhttp_FormClosing, which normally only hides the form, so the same
		' instance serves the next check.
		Me.Close()
	End Sub
End Class
