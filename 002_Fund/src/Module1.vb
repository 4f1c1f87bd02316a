Option Strict Off
Option Explicit On
''' <summary>
''' Holds program-wide state as public module fields that all forms read and write. Fixed-size
''' arrays are sized for foundations, wells, imported rows and drawing marks, alongside flags and
''' scalars that one form sets and another reads. It declares three ANSI user32 entry points for
''' finding windows and sending them text messages. Folder paths are built when the module is first
''' used: the program folder, and a per-user ZENMETRO folder under application data with an FD
''' subfolder, both created if absent. bufer reports a clipboard failure, and NetworkInformation
''' exposes the user's domain name.
''' </summary>
Module Module1
	'глобальные переменные программы

	'API
	Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
	Public Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, ByVal lpsz1 As String, ByVal lpsz2 As String) As Integer
	''' <summary>
	''' lParam is declared As String, so this overload suits only messages whose lParam points to
	''' text.
	''' </summary>
	Public Declare Function SendMessageSTRING Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer

	'фундаменты (до 6000): данные f(марка, параметр), имена, скважины, ИГЭ
	Public kk As Short
	Public krgru As Short
	Public i_kr As Short
	''' <summary>
	''' VB array bounds are inclusive upper bounds, so f has rows 0 to 6000 and columns 0 to 168;
	''' the other arrays here follow the same rule.
	''' </summary>
	Public f(6000, 168) As Single
	Public sname(6000) As String
	Public skv(6000) As String
	Public sfm(6000, 6) As String
	Public igemp(6000, 15) As Short
	Public likisp(6000, 2) As Integer
	Public sgem(6000, 7) As String
	Public sgem_z(6000, 7) As String
	Public ish_f(6000) As Short
	Public ish_f1(6000) As Single
	Public ibaza1(16, 4) As Short
	Public ibaza2(165) As Integer
	Public i_ms1_mark(20) As Short
	Public i_ms1_mater(20) As Short

	'импорт из ИГЕМПЛАН
	Public i_kol_import As Short
	Public sros(100, 128) As String
	Public srosk(100, 301) As String
	Public igemp1(100, 15) As Short
	Public sfm1(100, 2) As String
	Public nkif(100, 40) As String

	'скважины (до 1000)
	Public lskv(1001, 61) As Short
	Public nskv(1001, 151) As Single
	Public b_contr_skvaj As Boolean
	Public ms_vis As Short
	Public kztab As Short
	Public load_f As Boolean
	Public b_syc As Boolean
	Public b_skv As Boolean
	Public i_row_skv As Integer
	Public ims11row As Integer

	'армирование: диаметры стержней (мм) и допущенные к подбору
	Public kda() As Short = {0, 6, 8, 10, 12, 14, 16, 18, 20, 22, 25, 28, 32, 36, 40}
	Public sortd() As Boolean = {True, True, True, True, True, True, True, True, True, True, True, True, True, True}
	Public b_arm As Boolean
	Public b_arm_plita As Boolean
	Public b_arm_sp63 As Boolean
	Public i_arm_chek2 As Short

	'допускаемые нагрузки
	Public fmadop, fmbdop, fndop, fqadop, fqbdop As Single
	Public fmadop_g, fmbdop_g, fndop_g, fqadop_g, fqbdop_g As Single
	Public qa_dop, qb_dop, qh1, qy As Single
	Public s_pole As String
	Public b_polez, b_polez_red, b_sohr As Boolean
	Public b_otr As Short
	Public b_otr1 As Single
	Public isoh_ As Short

	'DWG конструктор (до 100 марок)
	Public cf, cp, cr, CR1, cr2, ckp, ckpl, cksh, cb, ccopy As Short
	Public ckb, cpl As Integer
	Public ilsp, ilsp1 As Short
	Public ilsp2 As Single
	Public cet As Single
	Public cfil As Short
	Public c2, c22 As Single
	Public vsc, vsc1, vsh, vsh2, vsh3, vsh4, vsho11 As Single
	Public ul, uk As String
	Public sx_(100, 5), sy_(100, 5) As Single
	Public hc(100, 5) As Single
	Public k_1(100, 5), k_2(100, 5), k_3(100, 5), k_4(100, 5) As Single
	Public k5(100, 6), k6(100, 6), k7(100, 6), k8(100, 6) As Single
	Public h(100, 6), pa(100, 6), px(100, 6), py(100, 6), dx(100, 6), dy(100, 6) As Single
	Public ox(100, 6, 2), oy(100, 6, 2), oh(100, 6, 2), oo(100, 6, 2), os_(100, 6, 2) As Single
	Public hb(100, 6, 48), bx(100, 6, 48), by(100, 6, 48) As Single
	Public vb_(100, 6, 48) As Single
	Public vbm(100, 6, 48), vbm1(100, 6, 48), cbv(100, 6, 48) As Short
	Public cshv(100, 6, 2) As Short
	Public car1(100, 6, 10), car2(100, 6, 7) As Single
	Public car3(100, 4), car4(100, 4), car5(100, 4), car6(100, 4) As Single
	Public car7(100, 9) As Single
	Public vraz(100, 2) As Short
	Public vyn(100) As Single
	Public uos(2, 100) As String
	Public auto_cb1, auto_cb2, auto_cb3 As Integer
	Public auto_ch1 As Boolean
	Public auto_tb1, auto_tb2, auto_tb3, auto_tb4 As String
	Public s_zsvs As String
	Public vc3 As Short
	Public itimer15 As Short
	Public ttime As Date
	Public bfrev As Boolean
	Public Graf111 As Graphics
	Public img111 As Image

	'передача в Revit
	Public i_rev, i_trans3 As Short
	Public s_rev, s_to_rev, s_torevit_name As String
	Public i_torevitstr_ms1, i_torevitstr_sh As Short
	Public ida, idb, idak, idbk As Single
	Public ix, iy, iz As Single
	Public qm1_trans, qm2_trans, qp_trans, qt1_trans, qt2_trans As Single
	Public ncr_rpt, nos_rpt, dvv As Single
	Public d3_1, d3_2, d3_3, d3_4, d3_5 As Single

	'план, оси, площадка
	Public i_trans_plan As Short
	Public s_public_plan_skv_tb1 As String
	Public lrabzonex1, lrabzonex2, lrabzoney1, lrabzoney2 As Short
	Public bugp, bugpy As Boolean
	Public kbugp As Short
	''' <summary>
	''' PlanForm sets lxc, lyc (base point), na_L (its angle), kbugp and bugpy just before calling
	''' plan_skv.ugol_povorot, and then reads the points back from iparr.
	''' </summary>
	Public lxc, lyc As Single
	Public na_L As Single
	''' <summary>
	''' iparr starts with a single element. PlanForm grows it to indexes 0..4 with ReDim Preserve
	''' before it writes corner or axis points.
	''' </summary>
	Public iparr(0) As Point
	Public f_otmk_min As Single
	Public corx_public, cory_public As Single
	Public b_loads As Boolean
	Public s_loads_bufer As String

	'отчеты, буфер обмена, осадка
	Public wr_p, wr_p1 As Short
	Public k_bufer As Integer
	Public kr_com, kontr_vli, i_tm13 As Short
	Public n_os_per As Single
	Public b_table, b_stoyka, b_mno, b_list As Boolean
	Public con_dg1rowcount As Integer
	Public Graff As Graphics
	Public imgf As Image

	'папки: программы (справка, значки), рабочая папка программы и общая рабочая папка программ ZENMETRO
	Public sdir_ As String = My.Application.Info.DirectoryPath & System.IO.Path.DirectorySeparatorChar
	''' <summary>
	''' Directory.CreateDirectory returns the existing folder when it is already there, so this line
	''' both ensures that the folder exists and resolves its full path.
	''' </summary>
	Public stempdir_common As String = System.IO.Directory.CreateDirectory(System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ZENMETRO")).FullName & System.IO.Path.DirectorySeparatorChar
	''' <summary>
	''' Field initializers run in declaration order. This line must stay below stempdir_common, or
	''' it would read an unset path.
	''' </summary>
	Public stempdir_ As String = System.IO.Directory.CreateDirectory(stempdir_common & "FD").FullName & System.IO.Path.DirectorySeparatorChar

	'лицензия, система
	Public ss, s_os, s_newver, s_ss1 As String
	Public sys, sys1, sys2, sys3, sys4, sys5, sys6, sys66, sys7, sys8, sys9, sys99 As String
	Public dsys, dsyss As Single
	Public dsys1, dsys4, dsys5, dsys6, dsys7 As Short
	Public dott As Integer
	Public b_admin, b_so1b, b_ndm, b_fom_close, b_soglash As Boolean
	Public b_licenz_napomin, b_licenz_napomin1 As Boolean
	Public d_licenz_napomin As Date
	Public b_proxy As Boolean
	Public s_proxy_adress, s_proxy_port, s_proxy_logo, s_proxy_pass As String
	Public i_keyform, i_callris, i_timer14, kr_publik1 As Short
	Public ivibor, ivibor_x As Short

	' Вызывается, когда после трех попыток рисунок так и не попал в буфер обмена: буфер занят
	' другим приложением. Буфер очищается, чтобы в отчет не вставилось его прежнее содержимое.
	Public Sub bufer()
		' Errors from the clipboard are ignored so that the warning still appears.
		On Error Resume Next
		My.Computer.Clipboard.Clear()
		MsgBox("Буфер обмена занят другим приложением. Рисунок в отчет не вставлен.", MsgBoxStyle.Exclamation, "Буфер обмена")
	End Sub
End Module

' Сведения о сети компьютера (имя домена)
Public Class NetworkInformation
	''' <summary>
	''' Each call returns a new instance; the class holds no state, so the instances are
	''' interchangeable.
	''' </summary>
	Public Shared ReadOnly Property LocalComputer() As NetworkInformation
		Get
			Return New NetworkInformation
		End Get
	End Property

	Public ReadOnly Property DomainName() As String
		Get
			Return Environment.UserDomainName
		End Get
	End Property
End Class
