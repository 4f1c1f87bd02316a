Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class Fund
	Inherits System.Windows.Forms.Form

	' Запуск программы: рабочие папки (Module1), картинка, таблицы, настройки прошлого сеанса,
	' ключ и отсчет Timer10, после которого меню становятся доступны.
	Private Sub Fund_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim b As Boolean, s As String
		imgf = New Bitmap(DrawPanel.Width, DrawPanel.Height)
		Graff = Graphics.FromImage(imgf)
		load1()
		load11()
		InitializeTables()
		' Настройки, записанные при выходе (Fund_FormClosing и BackupCountItem).
		On Error Resume Next
		If Dir(stempdir_common & "linetype.txt") = "" Then FileCopy(sdir_ & "linetype.txt", stempdir_common & "linetype.txt")
		FileOpen(1, stempdir_ & "fnd_sys.sys", OpenMode.Input)
		Input(1, b) : Input(1, b_licenz_napomin)
		FileClose(1)
		If b = False Then b_color_inetrface = True : m_color_Click(m_color, New System.EventArgs())
		FileOpen(11, stempdir_common & "fd_copy_rezerv.txt", OpenMode.Input)
		' Без файла (первый запуск) остается число по умолчанию из меню.
		Input(11, s) : If s <> "" Then BackupCountItem.Text = s
		FileClose(11)
		irezerv = Val(BackupCountItem.Text)
		On Error GoTo 0
		FillComboLists()
		b_admin = IsAdministrator()
		s_os = My.Computer.Info.OSFullName
		RegisterKey()
		' Пока идет отсчет Timer10, работа с программой закрыта.
		Frame4(0).Enabled = False
		FlexGrid.Enabled = False
		mnufile.Enabled = False
		MenuItemN1.Enabled = False
		RecalcMenuItem.Enabled = False
		MenuItem31.Enabled = False
		LicenseMenuItems(0).Enabled = False
		JsdhfuMenuItem.Enabled = False
		EditMenuItem.Enabled = False
		MenuItem23.Enabled = False
		mnuspravka.Enabled = False
		Frame6.Enabled = False
		sseemm.Enabled = False
		erfeh.Enabled = False
		shemm.Enabled = False
		m_redak.Enabled = False
		dott = 3
		Timer10.Enabled = True
		_scrollIndex = 1
		IsInitializing = True
		Fund_Resize(Me, New System.EventArgs())
		' Размер задается один раз при запуске; дальше окно меняет размер свободно.
		RemoveHandler Me.Resize, AddressOf Fund_Resize
		' Листание таблицы марок - поверх таблицы.
		_Command1_0.BringToFront()
		_Command2_1.BringToFront()
	End Sub
End Class
