Partial Friend Class Fund
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		b_table_pocaz = False
		s_prototip = ""
		ib_prototip = 0
		b_text1 = True
		b_norm_vid = False
		s_status = ""
		s_yc = ""
		b_fom_plus = True
		b_crash_ndm = False
		b_m_color_Click = False
		b_color_inetrface = True
		b_button5 = False
		b_fom = False
		_selectedBackupFile = ""
		ReportStage = 0
		s_zas = New String(5) {}
		bms1v = False
		serr = "1"
		s_sv_res = ""
		s_sv_res_k = ""
		b_opti = False
		i_slu = 0
		_p2Enabled = False
		_command3Flag = 0
		_recalcFromCode = 0
		i_err_cli = 0
		icmd6 = 0
		IsInitializing = False
		i_fill = 0
		i_fill2 = 0
		LinePen = New System.Drawing.Pen(System.Drawing.Color.White)
		drawFont1 = New System.Drawing.Font("Arial", 7.0F, System.Drawing.FontStyle.Regular)
		drawFont = New System.Drawing.Font("Times New Roman", 7.0F, System.Drawing.FontStyle.Regular)
		_flipVertical = 0
		lrazk = 1
		s_R1_FileName = ""
		_fillBrush = New System.Drawing.SolidBrush(System.Drawing.Color.AliceBlue)
		clr2 = New System.Drawing.SolidBrush(System.Drawing.Color.AliceBlue)
		_bearingNgamma = New Single(22, 10) {}
		_bearingNq = New Single(22, 10) {}
		_bearingNc = New Single(22, 10) {}
		nerr = New Single(42, 3) {}
		fe = New Single(268, 4) {}
		ichsoob2 = 0
		f1 = New Single(11) {}
		f2 = New Single(11) {}
		f3 = New Single(11) {}
		sbuf = New String(7) {}
		fs = New Single(31) {}
		fkr = New Single(31) {}
		fn = New Single(7) {}
		fa = New Single(31, 7) {}
		nzm = New Single(4, 45) {}
		qeh0 = New Single(7, 6) {}
		sreg = New String(20, 2) {}
		_loadTable = New Single(6000, 7) {}
		GemPrices = New Single(6000, 12) {}
		qggp = New Single(6000, 4) {}
		ltip = New Integer(6000) {}
		ipic = New Short(9) {}
		_fileSystem = New Scripting.FileSystemObject()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Public WithEvents FlexGrid2 As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents _Timer12_2 As System.Windows.Forms.Timer
	Public WithEvents _Timer12_1 As System.Windows.Forms.Timer
	Public WithEvents _Combo1_3 As System.Windows.Forms.ComboBox
	Public WithEvents _Combo1_2 As System.Windows.Forms.ComboBox
	Public WithEvents _Combo1_1 As System.Windows.Forms.ComboBox
	Public WithEvents Timer13 As System.Windows.Forms.Timer
	Public WithEvents Text8 As System.Windows.Forms.TextBox
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents Input3Seventeen As System.Windows.Forms.TextBox
	Public WithEvents Input3Sixteen As System.Windows.Forms.TextBox
	Public WithEvents Text10 As System.Windows.Forms.TextBox
	Public WithEvents ConfirmButton As System.Windows.Forms.Button
	Public WithEvents CancelButton As System.Windows.Forms.Button
	Public WithEvents Command12 As System.Windows.Forms.Button
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents _Text6_7 As System.Windows.Forms.TextBox
	Public WithEvents Command15 As System.Windows.Forms.Button
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents _Text6_2 As System.Windows.Forms.TextBox
	Public WithEvents _Text6_6 As System.Windows.Forms.TextBox
	Public WithEvents _Text6_5 As System.Windows.Forms.TextBox
	Public WithEvents _Text6_4 As System.Windows.Forms.TextBox
	Public WithEvents _Text6_3 As System.Windows.Forms.TextBox
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Frame11 As System.Windows.Forms.GroupBox
	Public WithEvents Option3 As System.Windows.Forms.RadioButton
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Frame10 As System.Windows.Forms.GroupBox
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents _Text6_1 As System.Windows.Forms.TextBox
	Public WithEvents _Text6_0 As System.Windows.Forms.TextBox
	Public WithEvents _Label21_0 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents _Label14_0 As System.Windows.Forms.Label
	Public WithEvents Frame9 As System.Windows.Forms.GroupBox
	Public WithEvents Image2 As System.Windows.Forms.PictureBox
	Public WithEvents _Frame4_2 As System.Windows.Forms.GroupBox
	Public WithEvents _Label21_1 As System.Windows.Forms.Label
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents Timer11 As System.Windows.Forms.Timer
	Public WithEvents _Timer12_0 As System.Windows.Forms.Timer
	Public WithEvents Timer2 As System.Windows.Forms.Timer
	Public WithEvents Timer3 As System.Windows.Forms.Timer
	Public WithEvents Timer4 As System.Windows.Forms.Timer
	Public WithEvents Timer5 As System.Windows.Forms.Timer
	Public WithEvents Timer6 As System.Windows.Forms.Timer
	Public WithEvents Timer7 As System.Windows.Forms.Timer
	Public WithEvents Timer8 As System.Windows.Forms.Timer
	Public WithEvents Timer9 As System.Windows.Forms.Timer
	Public WithEvents Timer10 As System.Windows.Forms.Timer
	Public WithEvents Text14 As System.Windows.Forms.TextBox
	Public WithEvents SpareButton As System.Windows.Forms.Button
	Public WithEvents GridFive As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents GridFour As AxMSFlexGridLib.AxMSFlexGrid
#End Region
End Class
